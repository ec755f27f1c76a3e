using System;
using System.Collections.Generic;
using System.Threading;
using System.Windows.Forms;

using QUAREVIA;
using StrategyOrderPlacing;

namespace StrategyOrderPlacingExample
{
    /// <summary>
    /// Does the part of the missing main form that its dialogs need: starts the engine, waits for
    /// the account, resolves an instrument, places a working limit order, then opens frmQFormula,
    /// defines the chosen QFormula's strategy, opens frmExecutionPattern with it (to create a
    /// pattern, then to edit it) and frmModify on the order. What the dialogs give back and each
    /// change of the order are written out. The engine is shut down when the program ends.
    /// </summary>
    internal static class Example
    {
        private static CQGCEL m_CEL;
        private static QUAREVIAAccount m_Account;
        private static bool m_Opened;

        [STAThread]
        private static void Main()
        {
            m_CEL = new CQGCEL();
            m_CEL.AccountChanged += (change, account, position) =>
            {
                m_Account = account;
                QUAREVIAInstrumentSubscriptionRequest request = m_CEL.CreateInstrumentRequest();
                request.Symbol = "EP";
                m_CEL.SubscribeNewInstrument(request);
            };
            m_CEL.InstrumentResolved += (symbol, instrument, error) =>
                m_CEL.CreateOrder(eOrderType.otLimit, instrument, m_Account, 2, eOrderSide.osdBuy, 6800, 0, "").Place();
            m_CEL.OrderChanged += OrderChanged;
            m_CEL.Startup();
            m_CEL.AccountSubscriptionLevel = eAccountSubscriptionLevel.aslAccountUpdatesAndOrders;
            Application.Run();
            m_CEL.Shutdown();
        }

        private static void OrderChanged(eChangeType change, QUAREVIAOrder order, QUAREVIAOrderProperties old, QUAREVIAFill fill, QUAREVIAError error)
        {
            Console.WriteLine("{0} {1}: {2} at {3}", order.GWOrderID, order.GWStatus, order.Quantity, order.Instrument.ToDisplayPrice(order.LimitPrice));
            if (m_Opened || order.GWStatus != eOrderStatus.osPending)
                return;
            m_Opened = true;
            QUAREVIAStrategyDefinition strategy = null;
            using (var formula = new frmQFormula(m_CEL))
                if (formula.ShowDialog() == DialogResult.OK)
                {
                    Console.WriteLine("QFormula {0}, execution pattern {1}", formula.QFormulaDefinitionName, formula.QFormulaDefinitionExecutionPattern);
                    strategy = m_CEL.DefineStrategy(formula.QFormulaDefinitionName);
                }
            var patterns = new Dictionary<string, QUAREVIAExecutionPattern>();
            string name;
            using (var pattern = new frmExecutionPattern(m_CEL, strategy, patterns, ""))
            {
                pattern.ShowDialog();
                name = pattern.PatternName;
            }
            if (patterns.ContainsKey(name))
                using (var pattern = new frmExecutionPattern(m_CEL, strategy, patterns, name))
                    pattern.ShowDialog();
            foreach (KeyValuePair<string, QUAREVIAExecutionPattern> p in patterns)
                Console.WriteLine("Execution pattern {0}: {1} parameters", p.Key, p.Value.Parameters.Count);
            using (var modify = new frmModify(m_CEL, order, order.Instrument))
                modify.ShowDialog();
            // Ends after the engine's answer to a modify, which is already on its way.
            SynchronizationContext.Current.Post(s => Application.Exit(), null);
        }
    }
}
