using System.Windows.Forms;

using QUAREVIA;

namespace StrategyOrderPlacing
{
    /// <summary>
    /// The part's main form is not in the repository; this is the one member of it that frmModify
    /// calls.
    /// </summary>
    public class frmStrategyOrderPlacing
    {
        /// <summary>
        /// Steps the price shown in the text box one tick of the instrument: up for the scroll
        /// bar's up arrow, down for its down arrow.
        /// </summary>
        public static void UpDownPrice(QUAREVIAInstrument instrument, TextBox txtPrice, ScrollEventArgs e)
        {
            double price = instrument.FromDisplayPrice(txtPrice.Text);
            switch (e.Type)
            {
                case ScrollEventType.SmallDecrement:
                case ScrollEventType.LargeDecrement:
                    price += instrument.GetTickSizeFor(price);
                    break;
                case ScrollEventType.SmallIncrement:
                case ScrollEventType.LargeIncrement:
                    price -= instrument.GetTickSizeFor(price);
                    break;
                default:
                    return;
            }
            txtPrice.Text = instrument.ToDisplayPrice(price);
        }
    }
}
