// Stand-in for the platform's API engine: the enums that the interop fragment and the programs name.
// One enum per type; where parts spell a member differently, each spelling has the same value.
namespace QUAREVIA
{
	public enum ECompoundOrderType { }
	public enum eAccountChangeType { }
	public enum eChangeType { }

	/// <summary>Up is 0 and Delayed 1: 004 tests the status by number.</summary>
	public enum eConnectionStatus
	{
		csConnectionUp = 0,
		csConnectionDelayed = 1,
		csConnectionDown = 2,
		csConnectionTrouble = 3,
		csNotLoggedOn = 4
	}

	public enum eDOMUpdatesMode { }
	public enum eDataSubscriptionLevel { }
	public enum eExecutionPatternParameterType { }
	public enum eGWEnvChangeCode { }
	public enum eICConnectionStatus { }
	public enum eInstrumentType { }
	public enum eLogSeverity { lsInfo }
	public enum eManualFillUpdateType { }
	public enum eManualFillsDataLevel { }
	public enum eOrderSide { osdUndefined }
	public enum eOrderSideFilter { }
	public enum eOrderStatusFilter { osfAll }
	public enum eOrderType { otUndefined, otStop }
	public enum eReadyStatus { }

	public enum eReadyStatusCheck
	{
		rscOff = 0,
		rscNone = 0,
		eReadyStatusCheck_None = 0
	}

	public enum eSessionStatus { }

	public enum eTimeZone
	{
		tzCentral = 0,
		tzLocal = 1,
		tzTimeZoneLocal = 1,
		tzUST = 2,
		eTZ_UTC = 2
	}

	/// <summary>Bit values that frmCustomSessions' mask reads: Sunday 64, Monday 32 ... Friday 2, Saturday 1.</summary>
	public enum eSessionWeekDays
	{
		swdSaturday = 1,
		swdFriday = 2,
		swdThursday = 4,
		swdWednesday = 8,
		swdTuesday = 16,
		swdMonday = 32,
		swdSunday = 64
	}

	public enum eSessionType
	{
		stRegular,
		stCustom
	}
}
