// Stand-in for the platform's API engine: the logon to the order gateway. It stands in for the
// platform's sign-in: it accepts the logon it is given (as demo trading does, where the username
// and password are disregarded) and brings the gateway up; logoff leaves it not logged on and
// ends the session's account subscription.
namespace QUAREVIA
{
	public partial class CQGCELClass
	{
		/// <summary>Whether the gateway asks for a one-time password with the logon.</summary>
		public bool OTPRequired { get; internal set; }

		public void GWOTPLogon(string username_, string password_, string otpassword_)
		{
			m_Environment.GWLogonName = username_;
			SetGatewayStatus(eConnectionStatus.csConnectionUp);
		}

		public void GWLogoff()
		{
			m_Environment.GWLogonName = "";
			m_AccountSubscriptionLevel = eAccountSubscriptionLevel.aslNone;
			SetGatewayStatus(eConnectionStatus.csNotLoggedOn);
		}

		private void SetGatewayStatus(eConnectionStatus status)
		{
			m_Environment.GWConnectionStatus = status;
			Raise(() => GWConnectionStatusChanged?.Invoke(status));
			ResolveAccounts();
		}
	}
}
