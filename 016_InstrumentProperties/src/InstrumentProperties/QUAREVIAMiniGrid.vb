Namespace InstrumentProperties
''' <summary>
''' A read-only grid of labels inside a group box: a bold header row, then the data rows. Rows and
''' columns count from 0; the header is not a data row.
''' </summary>
Public Class QUAREVIAMiniGrid
    Private Const TopInset As Integer = 18
    Private Const RowHeight As Integer = 17

    ' Row 0 holds the header cells, rows 1 to Rows the data cells.
    Private ReadOnly m_Cells(,) As Label
    Private ReadOnly m_Container As GroupBox

    Public Sub New(ByVal columns As Integer, ByVal rows As Integer, ByVal container As GroupBox)
        m_Container = container
        ReDim m_Cells(rows, columns - 1)
        For r As Integer = 0 To rows
            For c As Integer = 0 To columns - 1
                Dim cell As New Label()
                cell.UseMnemonic = False
                cell.AutoSize = False
                cell.SetBounds(0, TopInset + r * RowHeight, (container.ClientSize.Width - 16) \ columns, RowHeight)
                If r = 0 Then cell.Font = New Font(container.Font, FontStyle.Bold)
                m_Cells(r, c) = cell
                container.Controls.Add(cell)
            Next
        Next
        Arrange()
    End Sub

    ''' <summary>
    ''' Setting a width moves the columns to its right.
    ''' </summary>
    Public Property ColumnWidth(ByVal col As Integer) As Integer
        Get
            Return m_Cells(0, col).Width
        End Get
        Set(ByVal value As Integer)
            For r As Integer = 0 To Rows
                m_Cells(r, col).Width = value
            Next
            Arrange()
        End Set
    End Property

    Public Property ColumnAlign(ByVal col As Integer) As ContentAlignment
        Get
            Return m_Cells(0, col).TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            For r As Integer = 0 To Rows
                m_Cells(r, col).TextAlign = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' The header text of a column.
    ''' </summary>
    Default Public Property Item(ByVal col As Integer) As String
        Get
            Return m_Cells(0, col).Text
        End Get
        Set(ByVal value As String)
            m_Cells(0, col).Text = value
        End Set
    End Property

    ''' <summary>
    ''' The cell of a data row, the same label each time.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal row As Integer, ByVal col As Integer) As Label
        Get
            Return m_Cells(row + 1, col)
        End Get
    End Property

    Public ReadOnly Property Rows() As Integer
        Get
            Return m_Cells.GetLength(0) - 1
        End Get
    End Property

    ''' <summary>
    ''' Blanks every data cell; the headers stay.
    ''' </summary>
    Public Sub Clear()
        For c As Integer = 0 To m_Cells.GetLength(1) - 1
            ClearColumn(c)
        Next
    End Sub

    Public Sub ClearColumn(ByVal col As Integer)
        For r As Integer = 1 To Rows
            m_Cells(r, col).Text = ""
        Next
    End Sub

    ''' <summary>
    ''' Places the columns side by side, centred in the group box.
    ''' </summary>
    Private Sub Arrange()
        Dim total As Integer = 0
        For c As Integer = 0 To m_Cells.GetLength(1) - 1
            total += m_Cells(0, c).Width
        Next
        Dim x As Integer = (m_Container.ClientSize.Width - total) \ 2
        For c As Integer = 0 To m_Cells.GetLength(1) - 1
            For r As Integer = 0 To Rows
                m_Cells(r, c).Left = x
            Next
            x += m_Cells(0, c).Width
        Next
    End Sub

End Class
End Namespace
