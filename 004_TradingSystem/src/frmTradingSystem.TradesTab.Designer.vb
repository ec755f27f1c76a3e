Partial Class frmTradingSystem
    Inherits System.Windows.Forms.Form

    Friend WithEvents lvShownTrades As System.Windows.Forms.ListView
    Friend WithEvents btnShowTrades As System.Windows.Forms.Button
    Friend WithEvents nudEndTrades As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudStartTrades As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lblRPRecalcPeriod As System.Windows.Forms.Label
    Friend WithEvents lblRPSubscriptionLevel As System.Windows.Forms.Label
    Friend WithEvents cmbTradeItems As System.Windows.Forms.ComboBox
    Friend WithEvents cmbShownTradeItems As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents gbRelations As System.Windows.Forms.GroupBox
    Friend WithEvents gbShownRelations As System.Windows.Forms.GroupBox
    Friend WithEvents lvTradesRelations As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvShownTradesRelations As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
End Class
