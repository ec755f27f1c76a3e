// Stand-in for the platform's API engine: the trader's accounts, from the market file's "account"
// records, handed out once the program sets AccountSubscriptionLevel and the gateway is up.
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace QUAREVIA
{
	public partial class CQGCELClass
	{
		private eAccountSubscriptionLevel m_AccountSubscriptionLevel;
		private AccountsCollection m_Accounts = new AccountsCollection(new QUAREVIAAccount[0]);

		public eAccountSubscriptionLevel AccountSubscriptionLevel
		{
			get => m_AccountSubscriptionLevel;
			set
			{
				m_AccountSubscriptionLevel = value;
				ResolveAccounts();
			}
		}

		public QUAREVIAAccounts Accounts => m_Accounts;

		/// <summary>
		/// Fills Accounts and raises AccountChanged once (with the first account) when the
		/// gateway is up and the program asked for accounts; empties them otherwise.
		/// </summary>
		internal void ResolveAccounts()
		{
			if (!m_Started || m_Environment.GWConnectionStatus != eConnectionStatus.csConnectionUp || m_AccountSubscriptionLevel == eAccountSubscriptionLevel.aslNone)
			{
				m_Accounts = new AccountsCollection(new QUAREVIAAccount[0]);
				return;
			}
			m_Accounts = new AccountsCollection(Market.Rows("account").Select(r => new Account(r)));
			QUAREVIAAccount first = m_Accounts.Count > 0 ? m_Accounts.get_ItemByIndex(0) : null;
			Raise(() => AccountChanged?.Invoke(eAccountChangeType.actAccounts, first, null));
		}
	}

	internal sealed class AccountsCollection : Items<QUAREVIAAccount>, QUAREVIAAccounts
	{
		internal AccountsCollection(IEnumerable<QUAREVIAAccount> items) : base(items)
		{
		}

		/// <summary>The account with that gateway id; null when there is none.</summary>
		public new QUAREVIAAccount this[int gw_account_id] => m_Items.FirstOrDefault(a => a.GWAccountID == gw_account_id);
	}

	/// <summary>One account from the fields: gateway id, gateway name, FCM id, FCM account id.</summary>
	internal sealed class Account : QUAREVIAAccount
	{
		internal Account(string[] f)
		{
			GWAccountID = int.Parse(f[0], CultureInfo.InvariantCulture);
			GWAccountName = f[1];
			FcmID = int.Parse(f[2], CultureInfo.InvariantCulture);
			FcmAccountID = f[3];
		}

		public int GWAccountID { get; }
		public string GWAccountName { get; }
		public int FcmID { get; }
		public string FcmAccountID { get; }
		public bool AutoSubscribeInstruments { get; set; }
	}
}
