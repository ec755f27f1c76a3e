// Stand-in for the platform's API engine (a COM server of the trading platform that talks to its
// data and order servers, which cannot be had here). This is its managed core: configuration,
// Startup and Shutdown, the environment, IsValid, the posting of events and the timer that drives
// what the platform would push by itself. The other CQGCELClass files add the requests of each area.
using System;
using System.IO;
using System.Threading;
using System.Windows.Forms;

namespace QUAREVIA
{
	public partial class CQGCELClass : CQGCEL
	{
		/// <summary>The engine's "no value" markers, which IsValid answers False for.</summary>
		internal const double InvalidDouble = -2147483647.0;
		internal const int InvalidInt = int.MinValue;
		internal static readonly DateTime InvalidDate = DateTime.MinValue;

		private readonly APIConfig m_Config = new APIConfig();
		private readonly EnvironmentInfo m_Environment = new EnvironmentInfo();
		private SynchronizationContext m_Context;
		private System.Windows.Forms.Timer m_Timer;
		private bool m_Started;

		/// <summary>What each area of the engine does on every timer tick while data is up.</summary>
		internal event Action Tick;

		internal Market Market { get; private set; }

		public CQGAPIConfig APIConfiguration => m_Config;

		public QUAREVIAEnvironment Environment => m_Environment;

		public bool IsStarted => m_Started;

		/// <summary>Milliseconds between two timer ticks.</summary>
		private const int TimerInterval = 500;

		public void Startup()
		{
			if (m_Started)
				return;
			m_Context = SynchronizationContext.Current ?? new WindowsFormsSynchronizationContext();
			m_Started = true;
			try
			{
				Market = Market.Load();
			}
			catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException)
			{
				// Without its market the engine is as the platform whose client isn't running: the
				// data connection stays down, DataError (code 125) tells why, and nothing is served.
				Market = new Market();
				RaiseDataError(125, "The market data can't be read: " + ex.Message);
				return;
			}
			m_Environment.LineTime = LineTimeNow();
			m_Environment.DataConnectionStatus = eConnectionStatus.csConnectionUp;
			// The gateway session is the platform's, up already under its user's name, unless the
			// program sets its own default position subscription: such a program logs on itself.
			m_Environment.GWConnectionStatus = m_Config.DefPositionSubscriptionLevel == ePositionSubscriptionLevel.pslNone ? eConnectionStatus.csConnectionUp : eConnectionStatus.csNotLoggedOn;
			if (m_Environment.GWConnectionStatus == eConnectionStatus.csConnectionUp)
				m_Environment.GWLogonName = "demo";
			m_Timer = new System.Windows.Forms.Timer { Interval = TimerInterval };
			m_Timer.Tick += (s, e) => OnTimer();
			m_Timer.Start();
			Raise(() => CELStarted?.Invoke());
			Raise(() => DataConnectionStatusChanged?.Invoke(m_Environment.DataConnectionStatus));
			Raise(() => GWConnectionStatusChanged?.Invoke(m_Environment.GWConnectionStatus));
			ResolveAccounts();
		}

		public void Shutdown()
		{
			if (!m_Started)
				return;
			m_Started = false;
			// Startup makes no timer when it can't read the market.
			m_Timer?.Stop();
			m_Timer?.Dispose();
			m_Timer = null;
			m_Environment.DataConnectionStatus = eConnectionStatus.csConnectionDown;
			m_Environment.GWConnectionStatus = eConnectionStatus.csConnectionDown;
		}

		public bool IsValid(object value_or_object)
		{
			switch (value_or_object)
			{
				case null:
				case DBNull _:
					return false;
				case double d:
					return !double.IsNaN(d) && d != InvalidDouble;
				case int i:
					return i != InvalidInt;
				case DateTime t:
					return t != InvalidDate;
				default:
					return true;
			}
		}

		/// <summary>
		/// Raises an event after the call that caused it has returned, on the thread that called
		/// Startup. Nothing is raised while the data connection is down or once the engine is shut down.
		/// </summary>
		internal void Raise(Action raise)
		{
			m_Context.Post(_ => { if (m_Started && m_Environment.DataConnectionStatus == eConnectionStatus.csConnectionUp) raise(); }, null);
		}

		/// <summary>Raises an event of a request's answer only while the answer is kept (not removed by then).</summary>
		internal void RaiseWhile(Func<bool> kept, Action raise) => Raise(() => { if (kept()) raise(); });

		/// <summary>Raises DataError for a request the engine can't serve, also while the data connection is down.</summary>
		internal void RaiseDataError(int code, string description)
		{
			var error = new Error(code, description);
			m_Context.Post(_ => { if (m_Started) DataError?.Invoke(error, description); }, null);
		}

		/// <summary>The line time in the time zone the program configured.</summary>
		internal DateTime LineTimeNow()
		{
			DateTime utc = DateTime.UtcNow;
			switch (m_Config.TimeZoneCode)
			{
				case eTimeZone.tzUST:
					return utc;
				case eTimeZone.tzLocal:
					return utc.ToLocalTime();
				default:
					return TimeZoneInfo.ConvertTimeFromUtc(utc, Market.CentralTime);
			}
		}

		private void OnTimer()
		{
			if (!m_Started || m_Environment.DataConnectionStatus != eConnectionStatus.csConnectionUp)
				return;
			m_Environment.LineTime = LineTimeNow();
			LineTimeChanged?.Invoke(m_Environment.LineTime);
			Tick?.Invoke();
		}

		private sealed class APIConfig : CQGAPIConfig, ICQGAPIConfig
		{
			public bool CollectionsThrowException { get; set; } = true;
			public bool GatewayEnabled { get; set; } = true;
			public bool IncludeOrderTransactions { get; set; }
			public bool NewInstrumentMode { get; set; }
			public eReadyStatusCheck ReadyStatusCheck { get; set; }
			public eTimeZone TimeZoneCode { get; set; } = eTimeZone.tzCentral;
			public bool UseOrderSide { get; set; }
			public ePositionSubscriptionLevel DefPositionSubscriptionLevel { get; set; }
			public bool FireEventOnChangedPrices { get; set; }
		}

		internal sealed class EnvironmentInfo : QUAREVIAEnvironment
		{
			public eConnectionStatus DataConnectionStatus { get; set; } = eConnectionStatus.csConnectionDown;
			public eConnectionStatus GWConnectionStatus { get; set; } = eConnectionStatus.csConnectionDown;
			public string GWLogonName { get; set; } = "";
			public DateTime LineTime { get; set; } = InvalidDate;
		}
	}

	/// <summary>The engine's error object, handed out with the events of a request it can't serve.</summary>
	internal sealed class Error : QUAREVIAError
	{
		public Error(int code, string description)
		{
			Code = code;
			Description = description;
		}

		public int Code { get; }
		public string Description { get; }
	}
}
