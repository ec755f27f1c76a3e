using System;
using QUAREVIA;

namespace AutoTrader
{
    /// <summary>
    /// Represents trade row data
    /// </summary>
    /// <description> Represents trade row data</description>
    public class TradesRowData
    {
        private DateTime m_TradeRowTimestamp;
        private Int64 m_TradeRowTimestampOffset;
        private bool m_IsSignaled;

        /// <summary>
        /// Creates an instance of class TradesRowData
        /// </summary>
        /// <description>Creates an instance of class TradesRowData</description>
        public TradesRowData()
        {
            // Until SetData runs, the offset is Int64.MinValue and Timestamp is DateTime.MinValue,
            // so unset rows sort before all loaded rows.
            m_TradeRowTimestampOffset = System.Int64.MinValue;
            m_IsSignaled = false;

        }

        /// <summary>
        /// Returns the time stamp
        /// </summary>
        /// <description> Returns the time stamp</description>
        public DateTime Timestamp
        {
            get { return m_TradeRowTimestamp; }
        }

        /// <summary>
        /// Returns the time stamp offset
        /// </summary>
        /// <description> Returns the time stamp offset</description>
        public Int64 TimestampOffset
        {
            get { return m_TradeRowTimestampOffset; }
        }

        /// <summary>
        /// Returns the status of the signal
        /// </summary>
        /// <description> Returns the status of the signal</description>
        public bool Signaled
        {
            get { return m_IsSignaled; }
        }

        /// <summary>
        /// Sets the trade row data to the live data
        /// </summary>
        /// <description>  Sets the trade row data to the live data</description>
        public void SetData(QUAREVIATradingSystemTradesRow tradesRow)
        {
            // A null row keeps all of the previous values, including Signaled.
            if (tradesRow == null)
                return;

            m_TradeRowTimestamp = tradesRow.Timestamp;
            m_TradeRowTimestampOffset = tradesRow.TimestampOffset;

            // Signaled is cleared first so that a reused instance does not keep an earlier row's
            // signal.
            m_IsSignaled = false;

            // The search stops at the first signalled entry or exit, so Signaled is true if any
            // trade in the row has signalled.
            foreach (QUAREVIATradingSystemTrade trade in tradesRow)
            {
                // The entry is checked before that trade's exits, and trades are checked in the
                // row's own order.
                if (trade.TradeEntry.Signal)
                {
                    m_IsSignaled = true;
                    return;
                }

                foreach (QUAREVIATradeExit outTrade in trade.TradeExits)
                {
                    if (outTrade.Signal)
                    {
                        m_IsSignaled = true;
                        return;
                    }
                }
            }
        }
    }
}
