/*
 * Maps list-view row numbers to AutoTrader objects and routes UI edits and trading-system
 * callbacks to the matching one. Each trading system carries its row number in a "ROW" tag, which
 * lets resolve, add and update notifications find their trader. DeleteItem shifts both the table
 * keys and these tags down, so rows stay aligned after a deletion. Add and update notifications go
 * through a snapshot comparison that decides whether the trader reacts.
 */
namespace AutoTrader
{
	public class AutoTraderCollection
	{
		
		#region Private data
		private QUAREVIA.CQGCEL m_CEL;
		private System.Windows.Forms.ListView m_lvAutoTrades;
		private System.Windows.Forms.ListView m_lvOrders;
		/// <summary>
		/// Keyed by the boxed int row number, with the AutoTrader for that row as the value.
		/// </summary>
		private System.Collections.Hashtable m_AutoTraderCollection;
		#endregion
			
		#region Public methods
		public AutoTraderCollection(QUAREVIA.CQGCEL CEL, System.Windows.Forms.ListView lvAT, System.Windows.Forms.ListView lvO)
		{
			m_CEL = CEL;
			m_lvAutoTrades = lvAT;
			m_lvOrders = lvO;
			m_AutoTraderCollection = new System.Collections.Hashtable();
		}
		
		/// <summary>
		/// Example: deleting row 2 with lastRows 4 re-keys trader 3 as 2 and trader 4 as 3. Adding
		/// under i-1 before removing i works because the slot i-1 has just been freed by the
		/// previous step.
		/// </summary>
		public void DeleteItem(int row, int lastRows)
		{
			m_AutoTraderCollection.Remove(row);
			
			for (int i = row + 1; i <= lastRows; i++)
			{
				AutoTrader autoTrader = (AutoTrader)m_AutoTraderCollection[i];
				autoTrader.Row = i - 1;
				m_AutoTraderCollection.Add(i - 1, autoTrader);
				m_AutoTraderCollection.Remove(i);
			}
			
			// If no system has a tag equal to row (a row whose request was cancelled), none is
			// removed.
			int tmpDel = -1;
			// Systems tagged above row get their tag lowered by one. The one tagged with row is
			// only noted here and removed after the loop, so AllTradingSystems is not changed
			// while it is being indexed.
			for (int i = 0; i <= m_CEL.AllTradingSystems.Count - 1; i++)
			{
				QUAREVIA.QUAREVIATradingSystem trSys = m_CEL.AllTradingSystems[i];
				
				if (System.Convert.ToInt32(trSys.get_Tag("ROW")) == row)
				{
					tmpDel = i;
				}
				else if (System.Convert.ToInt32(trSys.get_Tag("ROW")) > row)
				{
					trSys.set_Tag("ROW", System.Convert.ToInt32(trSys.get_Tag("ROW")) - 1);
				}
			}
			
			if (tmpDel >= 0)
			{
				m_CEL.RemoveTradingSystem(m_CEL.AllTradingSystems[tmpDel]);
			}
		}
		
		/// <summary>
		/// A row number already present is ignored, so no second list-view row is appended for it.
		/// </summary>
		public void AddItem(int row)
		{
			if (!m_AutoTraderCollection.ContainsKey(row))
			{
				AutoTrader autoTrader = new AutoTrader(m_CEL, m_lvAutoTrades, m_lvOrders);
				autoTrader.Row = row;
				m_AutoTraderCollection.Add(row, autoTrader);
			}
		}
		
		/// <summary>
		/// Finds the trader through the system's "ROW" tag, attaches the system, and runs
		/// PositionsChanged at once so the first open-position reading is recorded.
		/// </summary>
		public void TradingSystemResolved(QUAREVIA.QUAREVIATradingSystem tradingSystem)
		{
			int rowIdx = System.Convert.ToInt32(tradingSystem.get_Tag("ROW"));
			
			if (m_AutoTraderCollection.ContainsKey(rowIdx))
			{
				AutoTrader autoTrader = (AutoTrader)m_AutoTraderCollection[rowIdx];
				autoTrader.TradingSystem = tradingSystem;
				autoTrader.PositionsChanged(tradingSystem);
			}
		}
		
		public void TradingSystemAddNotification(QUAREVIA.QUAREVIATradingSystem quarevia_trading_system)
		{
			TradingSystemNotification(quarevia_trading_system);
		}
		
		public void TradingSystemUpdateNotification(QUAREVIA.QUAREVIATradingSystem quarevia_trading_system)
		{
			TradingSystemNotification(quarevia_trading_system);
		}

		/// <summary>
		/// symbol_ is compared with each trader's upper-cased symbol, so several unresolved rows
		/// with the same symbol all receive the instrument.
		/// </summary>
		public void InstrumentResolved(string symbol_, QUAREVIA.QUAREVIAInstrument instrument)
		{
			foreach (object o_item in m_AutoTraderCollection.Keys)
			{
				AutoTrader autoTrader = (AutoTrader)m_AutoTraderCollection[o_item];
				
				if (!(autoTrader.IsSymbolResolved) && autoTrader.Symbol.ToUpper() == symbol_)
				{
					autoTrader.Instrument = instrument;
				}
			}
		}
		
		public void SetSymbol(string newSymbol, int row)
		{
			if (m_AutoTraderCollection.ContainsKey(row))
			{
				((AutoTrader)m_AutoTraderCollection[row]).Symbol = newSymbol;
			}
		}
		
		public void SetWorkingMode(bool signalMode, int row)
		{
			if (m_AutoTraderCollection.ContainsKey(row))
			{
				((AutoTrader)m_AutoTraderCollection[row]).IsSignalModeSelected = signalMode;
			}
		}
		
		public void TradingSystemDefName(string newTsdName, int row)
		{
			if (m_AutoTraderCollection.ContainsKey(row))
			{
				((AutoTrader)m_AutoTraderCollection[row]).TradingSystemDefName = newTsdName;
			}
		}

		public void SetName(string newName, int row)
		{
			if (m_AutoTraderCollection.ContainsKey(row))
			{
				((AutoTrader)m_AutoTraderCollection[row]).Name = newName;
			}
		}
		
		public void AccountChanged(int newAccID_, int row)
		{
			if (m_AutoTraderCollection.ContainsKey(row))
			{
				AutoTrader autoTrader = (AutoTrader)m_AutoTraderCollection[row];
				QUAREVIA.QUAREVIAAccount newQuareviaAccount = m_CEL.Accounts[newAccID_];
				autoTrader.Account = newQuareviaAccount;
			}
		}

		/// <summary>
		/// value_ is passed by reference so Activate's refusal to turn on reaches the caller's
		/// checkbox.
		/// </summary>
		public void CheckBoxClicked(int row, ref System.Windows.Forms.CheckState value_)
		{
			if (m_AutoTraderCollection.ContainsKey(row))
			{
				((AutoTrader)m_AutoTraderCollection[row]).Activate(ref value_);
			}
		}
		
		/// <summary>
		/// Drops any system already tagged with this row before tagging the new one, so one row
		/// maps to at most one tagged system; a null newTrSys only clears the row.
		/// </summary>
		public void SetTradingSystem(QUAREVIA.QUAREVIATradingSystem newTrSys, int row)
		{
			for (int i = 0; i <= m_CEL.AllTradingSystems.Count - 1; i++)
			{
				QUAREVIA.QUAREVIATradingSystem quareviaTradingSystem = m_CEL.AllTradingSystems[i];
				if (System.Convert.ToInt32(quareviaTradingSystem.get_Tag("ROW")) == row)
				{
					m_CEL.RemoveTradingSystem(quareviaTradingSystem);
				}
			}

			if (newTrSys != null)
			{
				newTrSys.set_Tag("ROW", row);

				if (m_AutoTraderCollection.ContainsKey(row))
				{
					AutoTrader autoTrader = (AutoTrader)m_AutoTraderCollection[row];
					autoTrader.TradingSystem = newTrSys;
					autoTrader.PositionsChanged(newTrSys);
				}
			}
		}
		#endregion
			
		#region Private functions
		/// <summary>
		/// Compares the trader's stored snapshot with the latest trades row. A result of -1 always
		/// triggers a reaction, 0 does so in statistics mode, and in signal mode 0 reacts only
		/// while the stored snapshot is not yet Signaled, so an unchanged signalled row does not
		/// place its orders again. Other results are ignored.
		/// </summary>
		private void TradingSystemNotification(QUAREVIA.QUAREVIATradingSystem tradingSystem)
		{
			int rowIdx = System.Convert.ToInt32(tradingSystem.get_Tag("ROW"));
			
			if (m_AutoTraderCollection.ContainsKey(rowIdx))
			{
				AutoTrader autoTrader = (AutoTrader)m_AutoTraderCollection[rowIdx];
				
				QUAREVIA.QUAREVIATradingSystemTradesRow tradeRow = tradingSystem.TradesRows[tradingSystem.TradesRows.Count - 1];
				TradesRowData oldTradeRowData = autoTrader.TradeRowData;
				TradesRowData newTradeRowData = new TradesRowData();
				newTradeRowData.SetData(tradeRow);
				
				int compareRes = modCommon.Compare(oldTradeRowData, newTradeRowData);
				
				bool mustBeChanged = false;
				if (compareRes == -1)
				{
					mustBeChanged = true;
				}
				else if (compareRes == 0)
				{
					if (autoTrader.IsSignalModeSelected)
					{
						if (!oldTradeRowData.Signaled)
						{
							mustBeChanged = true;
						}
					}
					else
					{
						mustBeChanged = true;
					}
				}
				
				if (mustBeChanged)
				{
					// The snapshot is updated in place before PositionsChanged, so the next
					// notification compares against this row.
					autoTrader.TradeRowData.SetData(tradeRow);
					autoTrader.PositionsChanged(tradingSystem);
				}
			}
		}
		#endregion
	}
}
