using System;
using System.Windows.Forms;

namespace AutoTrader
{
    /// <summary>
    /// Provides approach to managing common functionality
    /// </summary>
    /// <description>   Provides approach to managing common functionality</description>

    sealed class modCommon
    {
        // Constants
        /// <summary>
        /// Denotes N/A
        /// </summary>
        /// <description>  Denotes N/A </description>
        public const String N_A = "N/A";

        /// <summary>
        /// Denotes Row tag
        /// </summary>
        /// <description>  Denotes Row tag</description>
        public const String ROW_TAG = "ROW";

        /// <summary>
        /// Returns the value as a string
        /// </summary>
        /// <description>  Returns the value as a string</description>

        public static String GetValueAsString(object val, QUAREVIA.CQGCEL cel)
        {
            // Starts empty, but every path below replaces it, so callers always get either a
            // formatted value or N/A.
            String value = "";

            try
            {
                // The API's validity check runs before any formatting, so invalid values show as
                // N/A rather than as raw numbers.
                if (cel.IsValid(val))
                {
                    if (val.GetType().FullName == "System.DateTime")
                    {
                        // Day comes before month and the clock is 24-hour, e.g. 5 March 2024 at
                        // 14:07 shows as 05/03/2024 14:07.
                        value = Convert.ToDateTime(val).ToString("dd/MM/yyyy HH:mm");
                    }
                    else if (val.GetType().FullName == "System.Double")
                    {
                        // Doubles are rounded to two decimal places before display, e.g. 1234.5678
                        // becomes 1234.57, and trailing zeros are dropped, so 2.50 shows as 2.5.
                        value = Math.Round(Convert.ToDouble(val), 2).ToString();
                    }
                    else
                    {
                        value = val.ToString();
                    }
                }
                else
                {
                    value = N_A;
                }
            }
            catch
            {
                // Any exception here, including a null value in the type checks, produces N/A
                // instead of reaching the caller.
                value = N_A;
            }

            return value;
        }

        /// <summary>
        /// Comparion of trade rows
        /// </summary>
        /// <description>  Comparion of trade rows</description>
        public static int Compare(TradesRowData first, TradesRowData second)
        {
            // Orders rows by Timestamp and breaks ties on TimestampOffset, giving the Comparison
            // signature that List.Sort expects; returns 0 only when both fields match.
            if (first.Timestamp < second.Timestamp)
                return -1;
            if (first.Timestamp > second.Timestamp)
                return 1;

            if (first.TimestampOffset < second.TimestampOffset)
                return -1;
            if (first.TimestampOffset > second.TimestampOffset)
                return 1;

            return 0;
        }

        /// <summary>
        /// Translates the trade side into tradable order side
        /// </summary>
        /// <description>  Translates the trade side into tradable order side</description>
        public static QUAREVIA.eOrderSide TradeSideToOrderSide(QUAREVIA.eTradeSide tradeSide)
        {
            switch (tradeSide)
            {
                case QUAREVIA.eTradeSide.tsBuy:
                    return QUAREVIA.eOrderSide.osdBuy;
                case QUAREVIA.eTradeSide.tsSell:
                    return QUAREVIA.eOrderSide.osdSell;
                default:
                    // Any side other than buy or sell maps to an undefined order side instead of
                    // throwing.
                    return QUAREVIA.eOrderSide.osdUndefined;
            }
        }

        public enum eExecutedOrdersColumns : int
        {
            eocAutoTradeName,
            eocAccount,
            eocInstrument,
            eocSide,
            eocQuantity,
            eocFilledQuantity,
            eocPlaceTime,
            eocOrderType,
            eocOrderID,
            eocGWStatus,
            eocState,
            eocUEName,
            eocError,
            eocGUID
        }
    }
}
