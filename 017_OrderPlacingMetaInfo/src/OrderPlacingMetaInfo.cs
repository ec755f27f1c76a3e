/*
 * Places one order per button press from form input, through the API object the form creates and
 * configures at startup. Once the gateway connection comes up, the form asks for account and order
 * updates, and keeps the account that arrives. Pressing Place disables the controls and subscribes
 * to the typed symbol. When the symbol resolves, place() builds and sends the order and turns the
 * controls back on. Order change events then show the gateway order ID and status.
 */
using System;
using System.Windows.Forms;
using System.Security.Permissions;
using QUAREVIA;

namespace OrderPlacingMetaInfo
{
	public partial class OrderPlacingMetaInfo : Form
	{
		private CQGCEL m_CEL = null;
		/// <summary>
		/// Stays null until an AccountChanged event brings a non-null account, and place() will not
		/// send an order before then.
		/// </summary>
		private QUAREVIAAccount m_account = null;
		private QUAREVIAInstrument m_instrument = null;

		public OrderPlacingMetaInfo()
		{
			InitializeComponent();
			InitializeOrderTypes();
			InitializeOrderSides();
			InitializeCQGCEL();
		}

		void InitializeCQGCEL()
		{
			m_CEL = new CQGCEL();

			// Configuration and event handlers are set up before Startup, so they are in place by
			// the time events begin.
			ConfigureCQGCEL();

			m_CEL.Startup();
		}

		void ConfigureCQGCEL()
		{
			m_CEL.APIConfiguration.NewInstrumentMode = true;
			m_CEL.APIConfiguration.UseOrderSide = true;

			m_CEL.GWConnectionStatusChanged += new _ICQGCELEvents_GWConnectionStatusChangedEventHandler(cel_GWConnectionStatusChanged);
			m_CEL.AccountChanged += new _ICQGCELEvents_AccountChangedEventHandler(cel_AccountChanged);
			m_CEL.InstrumentResolved += new _ICQGCELEvents_InstrumentResolvedEventHandler(cel_InstrumentResolved);
			m_CEL.OrderChanged += new _ICQGCELEvents_OrderChangedEventHandler(cel_OrderChanged);
		}

		private void cel_GWConnectionStatusChanged(eConnectionStatus newStatus)
		{
			if (newStatus == eConnectionStatus.csConnectionUp)
			{
				// Account and order updates are requested only after the connection reports up,
				// and those updates are what fill m_account.
				m_CEL.AccountSubscriptionLevel = eAccountSubscriptionLevel.aslAccountUpdatesAndOrders;
			}
		}

		void InitializeOrderTypes()
		{
			cmbOrderTypes.Items.Add(eOrderType.otMarket);
			cmbOrderTypes.Items.Add(eOrderType.otLimit);
			cmbOrderTypes.Items.Add(eOrderType.otStop);
			cmbOrderTypes.Items.Add(eOrderType.otStopLimit);

			// Index 0 selects Market as the default, so place() can cast SelectedItem without
			// checking it for null.
			cmbOrderTypes.SelectedIndex = 0;
		}

		void InitializeOrderSides()
		{
			cmbOrderSides.Items.Add(eOrderSide.osdBuy);
			cmbOrderSides.Items.Add(eOrderSide.osdSell);

			cmbOrderSides.SelectedIndex = 0;
		}

		private void cel_AccountChanged(eAccountChangeType change, QUAREVIAAccount account, QUAREVIAPosition position)
		{
			if (account != null)
			{
				lblAccount.Text = account.GWAccountName;

				m_account = account;
			}
		}

		private void cel_InstrumentResolved(string symbol, QUAREVIAInstrument quareviaInstrument, QUAREVIAError quareviaError)
		{
			if (quareviaInstrument == null)
			{
				// A null instrument means the symbol did not resolve, so the controls are turned
				// back on for another try.
				switchControls(true);
				return;
			}
			m_instrument = quareviaInstrument;
			txtSymbolName.Text = m_instrument.FullName;

			// The order is sent here rather than in the click handler, because the instrument
			// exists only after this event.
			place();
		}

		private void cel_OrderChanged(eChangeType change, QUAREVIAOrder order, QUAREVIAOrderProperties oldProperties, QUAREVIAFill fill, QUAREVIAError objError)
		{
			lblGWOrderID.Text = order.GWOrderID.ToString();
			lblStatus.Text = order.GWStatus.ToString();
		}

		void subscribe()
		{
			QUAREVIAInstrumentSubscriptionRequest request = m_CEL.CreateInstrumentRequest();
			request.Symbol = txtSymbolName.Text;

			m_CEL.SubscribeNewInstrument(request);
		}

		void switchControls(bool value)
		{
			btnPlace.Enabled = value;
			txtSymbolName.Enabled = value;
		}

		void place()
		{
			if (m_account == null)
			{
				switchControls(true);
				return;
			}
			eOrderType orderType = (eOrderType)cmbOrderTypes.SelectedItem;
			eOrderSide orderSide = (eOrderSide)cmbOrderSides.SelectedItem;
			// The spinner's maximum is 10000, so the cast to int always fits, and any fraction is
			// dropped.
			int quantity = (int)nudQuantity.Value;
			double limitPrice = 0;
			double stopPrice = 0;

			// Each price stays 0 unless the order type uses it: Limit reads the limit price, Stop
			// reads the stop price, StopLimit reads both, and Market sends 0 and 0.
			if (orderType == eOrderType.otLimit
				|| orderType == eOrderType.otStopLimit)
			{
				limitPrice = m_instrument.FromDisplayPrice(txtLimitPrice.Text);
			}

			if (orderType == eOrderType.otStop
				|| orderType == eOrderType.otStopLimit)
			{
				stopPrice = m_instrument.FromDisplayPrice(txtStopPrice.Text);
			}

			m_CEL.CreateOrder(orderType, m_instrument, m_account, quantity, orderSide, limitPrice, stopPrice, "").Place();
			switchControls(true);
		}

		private void btnPlace_Click(object sender, EventArgs e)
		{
			// The controls stay disabled until InstrumentResolved or place() turns them back on,
			// so a second request cannot start while one is pending.
			switchControls(false);
			subscribe();
		}
	}
}
