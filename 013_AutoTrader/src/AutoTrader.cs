/*
 * Keeps the settings and state of one automated trading row and mirrors them into its row of the
 * auto-trades list view. Setters store a value, often set a readiness flag, and rewrite the
 * matching cell at the index given through Row. Once every flag checked by GetReadyStatus is set,
 * Activate can switch the trader on. PositionsChanged is then called with each trading-system
 * update. While active, it places orders either from the change in open position or from the
 * signalled entries and exits of the latest trades row, and logs each order as a new row in the
 * orders list view.
 */
namespace AutoTrader
{
	public class AutoTrader
	{
		/// <summary>
		/// Values start at 1 so each member equals its sub-item index in the row; index 0 is the
		/// item's own text, and index 3 (atcWorkingMode) is the one IsSignalModeSelected writes.
		/// </summary>
		private enum eAutoTradeColumns
		{
			atcTurnedOnAt = 1,
			atcOpenPositions,
			atcWorkingMode,
			atcName,
			atcTradingSystem,
			atcSymbol,
			atcAccountID,
			atcAccountName,
			atcFullName,
			atcPreferences,
			atcParameters
		}
				
		#region Private data

		private QUAREVIA.CQGCEL m_CEL;
		private System.Windows.Forms.ListView m_lvAutoTrades;
		private System.Windows.Forms.ListView m_lvOrders;
		
		private string m_Symbol;
		private QUAREVIA.QUAREVIAInstrument m_Instrument;
		
		/// <summary>
		/// int.MinValue marks "no open-position reading yet": GetReadyStatus treats it as not ready
		/// in statistics mode, and PositionsChanged uses it to skip ordering on the first reading.
		/// </summary>
		private int m_OpenPositions = int.MinValue;
		
		private string m_Name;
		
		private QUAREVIA.QUAREVIAAccount m_Account;
		private QUAREVIA.QUAREVIATradingSystem m_TradingSystem;
		/// <summary>
		/// Readiness flags; all are combined in GetReadyStatus before Activate may turn the trader
		/// on.
		/// </summary>
		private bool m_IsNameSelected;
		private bool m_IsAccountSelected;
		private bool m_IsTSResolved;
		private bool m_IsSymbolResolved;
		private bool m_IsActivated;
		private bool m_IsSignalModeSelected;
		private int m_Row;
		
		/// <summary>
		/// Snapshot of the latest trades row, compared by AutoTraderCollection against fresh data
		/// to decide whether a notification is acted on.
		/// </summary>
		private TradesRowData m_tradeRowData;
		
		#endregion
		
		
		#region Public methods
		
		/// <summary>
		/// Appends a new row to the auto-trades list view. The Row setter must then point m_Row at
		/// it, because every setter writes through m_Row.
		/// </summary>
		public AutoTrader(QUAREVIA.CQGCEL CEL, System.Windows.Forms.ListView lvAT, System.Windows.Forms.ListView lvO)
		{
			m_CEL = CEL;
			m_lvAutoTrades = lvAT;
			m_lvOrders = lvO;
			
			m_IsNameSelected = false;
			m_IsAccountSelected = false;
			m_IsTSResolved = false;
			m_IsSymbolResolved = false;
			m_IsActivated = false;
			m_IsSignalModeSelected = false;
			
			m_tradeRowData = new TradesRowData();
			
			System.Windows.Forms.ListViewItem listViewItem = m_lvAutoTrades.Items.Add(new System.Windows.Forms.ListViewItem());
			
			// Adds one empty sub-item per column, 11 in all, so the enum values can be used
			// directly as sub-item indices.
			for (int i = System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcTurnedOnAt); i <= System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcParameters); i++)
			{
				listViewItem.SubItems.Add("");
			}
		}
		
		/// <summary>
		/// Builds the Preferences cell from the trading system's request, e.g. an intraday period
		/// of 5 gives "5 Min, CNT:..., DBE:..., ECL:..., SFL:...". Returns "" when no trading
		/// system is set.
		/// </summary>
		public string GetPreferences()
		{
			string result = "";
			
			if (m_TradingSystem != null)
			{
				// A non-zero historical period takes precedence; otherwise the request is
				// described by its intraday minutes.
				if (m_TradingSystem.Request.HistoricalPeriod != 0)
				{
					result = HistoricalPeriodToString(m_TradingSystem.Request.HistoricalPeriod) + ", ";
				}
				else
				{
					result = m_TradingSystem.Request.IntradayPeriod + " Min, ";
				}

				result += "CNT:" + ContinuationTypeToString(m_TradingSystem.Request.Continuation) + ", ";
				result += "DBE:" + m_TradingSystem.Request.DaysBeforeExpiration + ", ";
				result += "ECL:" + m_TradingSystem.Request.EqualizeCloses + ", ";
				result += "SFL:" + m_TradingSystem.Request.SessionsFilter;
			}
			
			return result;
		}
		
		/// <summary>
		/// Lists each parameter definition as "name:value, ", reading the value from the request by
		/// the definition's name; the last entry keeps its trailing separator, and the result is ""
		/// without a trading system.
		/// </summary>
		public string GetParameters()
		{
			string result = "";
			
			if (m_TradingSystem != null)
			{
				for (int i = 0; i <= m_TradingSystem.Request.Definition.ParameterDefinitions.Count - 1; i++)
				{
					string parameterSpecifier = m_TradingSystem.Request.Definition.ParameterDefinitions[i].Name;
					result += parameterSpecifier + ":" + m_TradingSystem.Request.get_Parameter(parameterSpecifier) + ", ";
				}
			}
			
			return result;
		}
		
		#endregion
		
		#region Public properties
		
		public string Name
		{
			set
			{
				m_Name = value;
				// A name of only spaces counts as not selected, though it is still shown in the
				// cell.
				m_IsNameSelected = value.Trim().Length > 0;
				m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcName)].Text = value;
			}
		}
		
		public string TradingSystemDefName
		{
			set
			{
				m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcTradingSystem)].Text = value;
			}
		}

		public QUAREVIA.QUAREVIAAccount Account
		{
			set
			{
				m_Account = value;
				m_IsAccountSelected = value != null;
				
				if (m_IsAccountSelected)
				{
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcAccountID)].Text = m_Account.GWAccountID.ToString();
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcAccountName)].Text = m_Account.GWAccountName;
				}
				else
				{
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcAccountID)].Text = "";
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcAccountName)].Text = "";
				}
			}
		}
		
		public QUAREVIA.QUAREVIATradingSystem TradingSystem
		{
			set
			{
				m_TradingSystem = value;
				m_IsTSResolved = value != null;
				
				if (m_IsTSResolved)
				{
					// Copies the last trades row into the snapshot so later notifications are
					// compared against this state.
					m_tradeRowData.SetData(m_TradingSystem.TradesRows[m_TradingSystem.TradesRows.Count-1]);
					
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcPreferences)].Text = GetPreferences();
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcParameters)].Text = GetParameters();
				}
				else
				{
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcPreferences)].Text = "";
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcParameters)].Text = "";
				}
			}
		}
		
		public string Symbol
		{
			get
			{
				return m_Symbol;
			}
			set
			{
				m_Symbol = value;
				m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcSymbol)].Text = value;
				m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcFullName)].Text = "";
				// Only a non-blank symbol is sent for resolution. The instrument itself arrives
				// through the Instrument setter, which AutoTraderCollection.InstrumentResolved
				// calls.
				if (value.Trim().Length > 0)
				{
					m_CEL.NewInstrument(value);
				}
			}
		}
		
		public QUAREVIA.QUAREVIAInstrument Instrument 
		{
			set
			{
				m_Instrument = value;
				// A null instrument leaves the trader unresolved and shows "N/A" as the full name.
				m_IsSymbolResolved = value != null;
				if (m_IsSymbolResolved)
				{
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcFullName)].Text = m_Instrument.FullName;
				}
				else
				{
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcFullName)].Text = "N/A";
				}
			}
		}
		
		/// <summary>
		/// Must be kept in step with the list view; AutoTraderCollection.DeleteItem lowers it when
		/// earlier rows are removed.
		/// </summary>
		public int Row
		{
			set
			{
				m_Row = value;
			}
		}
		
		public bool IsSymbolResolved
		{
			get
			{
				return m_IsSymbolResolved;
			}
		}
		
		public bool IsSignalModeSelected
		{
			get
			{
				return m_IsSignalModeSelected;
			}
			set
			{
				m_IsSignalModeSelected = value;
				m_lvAutoTrades.Items[m_Row].SubItems[3].Text = m_IsSignalModeSelected ? "By Signals" : "By Statistics";
			}
		}
		
		public TradesRowData TradeRowData
		{
			get
			{
				return m_tradeRowData;
			}
			set
			{
				m_tradeRowData = value;
			}
		}
		
		#endregion
		
		#region Public Functions


		/// <summary>
		/// Statistics mode also needs a recorded open-position baseline, since order sizes are
		/// computed as differences from it; signal mode does not.
		/// </summary>
		private bool GetReadyStatus()
		{
			return m_IsNameSelected && m_IsAccountSelected && m_IsTSResolved && m_IsSymbolResolved && (m_IsSignalModeSelected || (m_OpenPositions != int.MinValue));
		}

		/// <summary>
		/// newVal is both input and output: a request to check is turned back to Unchecked when the
		/// trader is not ready, so the caller's checkbox reflects the refusal.
		/// </summary>
		public void Activate(ref System.Windows.Forms.CheckState newVal)
		{
			if (newVal == System.Windows.Forms.CheckState.Checked)
			{
				if (GetReadyStatus())
				{
					m_IsActivated = true;
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcTurnedOnAt)].Text = System.DateTime.Now.ToString();
				}
				else
				{
					newVal = System.Windows.Forms.CheckState.Unchecked;
				}
			}
			else
			{
				m_IsActivated = false;
				m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcTurnedOnAt)].Text = "";
			}
		}
		
		/// <summary>
		/// Reads the open position from the last statistics entry, updates the cell, and moves the
		/// stored baseline to the new value. While active, it then orders by statistics or by
		/// signals.
		/// </summary>
		public void PositionsChanged(QUAREVIA.QUAREVIATradingSystem tradingSystem)
		{
			if (tradingSystem != null)
			{
				int curOpenPositions = System.Convert.ToInt32(tradingSystem.Statistics[tradingSystem.Statistics.Count - 1].OpenPosition);
				
				bool openPositionsValid = m_CEL.IsValid(curOpenPositions);
				if (openPositionsValid)
				{
					m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcOpenPositions)].Text = curOpenPositions.ToString();
				}
				else
				{
					// An invalid reading shows "N/A" only in an empty cell, so a previously shown
					// valid value stays visible.
					if (m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcOpenPositions)].Text.Trim().Length == 0)
					{
						m_lvAutoTrades.Items[m_Row].SubItems[System.Convert.ToInt32(AutoTrader.eAutoTradeColumns.atcOpenPositions)].Text = "N/A";
					}
					
					// In statistics mode an invalid reading stops here, leaving the baseline
					// untouched; signal mode carries on, because its orders do not depend on the
					// position.
					if (!m_IsSignalModeSelected)
					{
						return;
					}
				}

				// Example: baseline 2 and new reading -1 give -3, which becomes a market sell of
				// 3. On the first reading the baseline is int.MinValue, so the quantity stays 0
				// and no order is placed.
				int orderQuantity = 0;
				if (m_OpenPositions != int.MinValue)
				{
					orderQuantity = curOpenPositions - m_OpenPositions;
				}
				
				// The baseline is updated even while inactive, so turning the trader on later does
				// not replay earlier position changes.
				m_OpenPositions = curOpenPositions;
				
				if (m_IsActivated)
				{
					if (!m_IsSignalModeSelected && openPositionsValid)
					{
						PlaceOrderByStatistcs(orderQuantity);
					}
					else if (m_IsSignalModeSelected)
					{
						PlaceOrderBySignals(tradingSystem);
					}
				}
			}
		}

		#endregion
		#region Private functions

		/// <summary>
		/// A zero difference places nothing. A positive one buys and a negative one sells its
		/// absolute size as a market order with both prices 0.
		/// </summary>
		private void PlaceOrderByStatistcs(int quantity)
		{
			if (quantity == 0)
			{
				return;
			}
			
			QUAREVIA.eOrderSide orderSide = quantity > 0 ? QUAREVIA.eOrderSide.osdBuy : QUAREVIA.eOrderSide.osdSell;
			QUAREVIA.QUAREVIAOrder quareviaOrder = m_CEL.CreateOrder(QUAREVIA.eOrderType.otMarket, m_Instrument, m_Account, System.Math.Abs(quantity), orderSide, 0, 0, "AUTOTRADE");
			quareviaOrder.Place();
			ExecutedOrders(quareviaOrder);
		}
		
		/// <summary>
		/// Works only on the last trades row. Each trade's entry is placed on the trade's own side
		/// when its Signal is set, and each signalled exit is placed on the opposite side.
		/// </summary>
		private void PlaceOrderBySignals(QUAREVIA.QUAREVIATradingSystem tradingSystem)
		{
			foreach (QUAREVIA.QUAREVIATradingSystemTrade tradingSystemTrade in tradingSystem.TradesRows[tradingSystem.TradesRows.Count - 1])
			{
				if (tradingSystemTrade.TradeEntry.Signal)
				{
					QUAREVIA.QUAREVIATradeEntry tradeEntry = tradingSystemTrade.TradeEntry;
					PlaceOrderBySignal(tradeEntry.Definition.OrderType, tradeEntry.Quantity, tradeEntry.Price, tradeEntry.StopLimitPrice, modCommon.TradeSideToOrderSide(tradingSystemTrade.Definition.Side));
				}

				foreach (QUAREVIA.QUAREVIATradeExit tradeExit in tradingSystemTrade.TradeExits)
				{
					if (tradeExit.Signal)
					{
						// An exit closes the trade's entries, so it takes the side opposite the trade's.
						PlaceOrderBySignal(tradeExit.Definition.OrderType, tradeExit.Quantity, tradeExit.Price, tradeExit.StopLimitPrice, modCommon.TradeSideToOrderSide(tradingSystemTrade.Definition.Side == QUAREVIA.eTradeSide.tsBuy ? QUAREVIA.eTradeSide.tsSell : QUAREVIA.eTradeSide.tsBuy));
					}
				}
			}
		}
		
		/// <summary>
		/// Orders with an undefined type are dropped. The limit price is passed only for limit and
		/// stop-limit orders and is 0 otherwise, while stopPrice is passed as given.
		/// </summary>
		private void PlaceOrderBySignal(QUAREVIA.eOrderType orderType, int quantity, double limitPrice, double stopPrice, QUAREVIA.eOrderSide orderSide) 
		{
			if (orderType == QUAREVIA.eOrderType.otUndefined)
			{
				return;
			}
			
			double orderLimitPrice = 0;
			if (orderType == QUAREVIA.eOrderType.otLimit || orderType == QUAREVIA.eOrderType.otStopLimit)
			{
				orderLimitPrice = limitPrice;
			}

			QUAREVIA.QUAREVIAOrder quareviaOrder = m_CEL.CreateOrder(orderType, m_Instrument, m_Account, quantity, orderSide, orderLimitPrice, stopPrice, "AUTOTRADE");
			quareviaOrder.Place();
			ExecutedOrders(quareviaOrder);
		}
		
		/// <summary>
		/// Appends one row per placed order to the orders list view, with an empty sub-item for
		/// every column from eocAutoTradeName through eocGUID before filling them.
		/// </summary>
		private void ExecutedOrders(QUAREVIA.QUAREVIAOrder order)
		{
			System.Windows.Forms.ListViewItem executedOrdersRow = m_lvOrders.Items.Add(new System.Windows.Forms.ListViewItem());
			for (int i = System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocAutoTradeName); i <= System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocGUID); i++)
			{
				executedOrdersRow.SubItems.Add("");
			}
			
			// The last index is the row just added, because the Add call above appends it.
			int tmpLastRow = m_lvOrders.Items.Count - 1;
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocAutoTradeName)].Text = m_Name;
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocAccount)].Text = order.Account.GWAccountName;
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocInstrument)].Text = order.InstrumentName;
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocSide)].Text = (order.Side == QUAREVIA.eOrderSide.osdSell ? "Sell" : "Buy").ToString();
			// Values are read straight after Place, so place time is shown as "N/A", and
			// quantities are shown as absolute values.
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocPlaceTime)].Text = "N/A";
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocQuantity)].Text = modCommon.GetValueAsString(System.Math.Abs(order.Quantity), m_CEL);
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocFilledQuantity)].Text = modCommon.GetValueAsString(System.Math.Abs(order.FilledQuantity), m_CEL);
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocOrderType)].Text = order.Type.ToString();
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocOrderID)].Text = modCommon.GetValueAsString(order.OriginalOrderID, m_CEL);
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocGWStatus)].Text = modCommon.GetValueAsString(order.GWStatus, m_CEL);
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocState)].Text = modCommon.GetValueAsString(order.State, m_CEL);
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocUEName)].Text = order.UEName;
			m_lvOrders.Items[tmpLastRow].SubItems[System.Convert.ToInt32(modCommon.eExecutedOrdersColumns.eocGUID)].Text = order.GUID;
		}

		/// <summary>
		/// Maps a historical period to its display name; any value not listed yields "".
		/// </summary>
		private string HistoricalPeriodToString(QUAREVIA.eHistoricalPeriod historicalPeriod)
		{
			string result = "";
			switch (historicalPeriod)
			{
				case QUAREVIA.eHistoricalPeriod.hpUndefined:
					result = "Undefined"; 
					break;
				case QUAREVIA.eHistoricalPeriod.hpDaily:
					result = "Daily"; 
					break;
				case QUAREVIA.eHistoricalPeriod.hpWeekly:
					result = "Weekly"; 
					break;
				case QUAREVIA.eHistoricalPeriod.hpMonthly:
					result = "Monthly"; 
					break;
				case QUAREVIA.eHistoricalPeriod.hpQuarterly:
					result = "Quarterly"; 
					break;
				case QUAREVIA.eHistoricalPeriod.hpSemiannual:
					result = "Semiannual"; 
					break;
				case QUAREVIA.eHistoricalPeriod.hpYearly:
					result = "Yearly"; 
					break;
			}
			return result;
		}
		
		/// <summary>
		/// Maps a continuation type to the short code used after "CNT:" in GetPreferences; any
		/// value not listed yields "".
		/// </summary>
		private string ContinuationTypeToString(QUAREVIA.eTimeSeriesContinuationType continuationType)
		{
			string result = "";
			switch (continuationType)
			{
				case QUAREVIA.eTimeSeriesContinuationType.tsctNoContinuation:
					result = "NC"; 
					break;
				case QUAREVIA.eTimeSeriesContinuationType.tsctStandard:
					result = "St"; 
					break;
				case QUAREVIA.eTimeSeriesContinuationType.tsctStandardByMonth:
					result = "StBM"; 
					break;
				case QUAREVIA.eTimeSeriesContinuationType.tsctActive:
					result = "Ac"; 
					break;
				case QUAREVIA.eTimeSeriesContinuationType.tsctActiveByMonth:
					result = "AcBM"; 
					break;
				case QUAREVIA.eTimeSeriesContinuationType.tsctAdjusted:
					result = "Ad"; 
					break;
				case QUAREVIA.eTimeSeriesContinuationType.tsctAdjustedByMonth:
					result = "AdBM"; 
					break;
			}
			return result;
		}
		
		#endregion
	}
}
