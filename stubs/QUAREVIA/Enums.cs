// Stand-in for the platform's API engine: the enums that the interop fragment and the programs name.
// One enum per type; where parts spell a member differently, each spelling has the same value.
namespace QUAREVIA
{
	public enum ECompoundOrderType { }
	/// <summary>
	/// The parts wait for the engine's one "accounts resolved" change under four spellings; an
	/// account's own later change has its own value.
	/// </summary>
	public enum eAccountChangeType
	{
		actAccounts = 1,
		actAccountResolved = 1,
		actAdd = 1,
		actAccountChanged = 1
	}

	public enum eAccountSubscriptionLevel
	{
		aslNone = 0,
		aslExecOnly = 1,
		aslAccountsAndUpdates = 2,
		aslBalanceUpdates = 3,
		aslAccountUpdatesAndOrders = 4,
		aslFull = 5
	}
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
	/// <summary>Bit flags that the type masks combine; each spelling of a type has its value.</summary>
	public enum eInstrumentType
	{
		itNone = 0,
		itUndefined = 0,
		itFuture = 1,
		itFuturesAndFuturesStrategiesOnly = 1,
		itCallOption = 2,
		itOptionCall = 2,
		itCallsOnly = 2,
		itPutOption = 4,
		itOptionPut = 4,
		itPutsOnly = 4,
		itAllOptions = 6,
		itStock = 8,
		itStocksOnly = 8,
		itTreasury = 16,
		itTreasure = 16,
		itTreasuriesOnly = 16,
		itOther = 32,
		itOtherInstrumentsOnly = 32,
		itAllInstruments = 63
	}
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
		swdSunday = 64,
		wdSaturday = 1,
		wdFriday = 2,
		wdThursday = 4,
		wdWednesday = 8,
		wdTuesday = 16,
		wdMonday = 32,
		wdSunday = 64
	}

	public enum eSessionType
	{
		stRegular,
		stCustom
	}

	/// <summary>Intraday is 0: 013 shows the intraday period when HistoricalPeriod is 0.</summary>
	public enum eHistoricalPeriod
	{
		hpIntraday = 0,
		eHP_Intraday = 0,
		hpDaily = 1,
		eHP_Daily = 1,
		hpWeekly = 2,
		eHP_Weekly = 2,
		hpMonthly = 3,
		eHP_Monthly = 3,
		hpQuarterly = 4,
		eHP_Quarterly = 4,
		hpSemiannual = 5,
		eHP_SemiAnnual = 5,
		hpYearly = 6,
		eHP_Yearly = 6,
		hpUndefined = 7
	}

	/// <summary>
	/// The two dialogs (004, 010) list seven types in the same places and enable their options by
	/// place: the first three none, the next two Equalize Closes, the last two both.
	/// </summary>
	public enum eTimeSeriesContinuationType
	{
		tsctNoContinuation = 0,
		eTSCT_None = 0,
		tsctStandard = 1,
		eTSCT_MaxOpenInterest = 1,
		tsctStandardByMonth = 2,
		eTSCT_MaxVolume = 2,
		tsctActive = 3,
		eTSCT_BackAdj = 3,
		tsctActiveByMonth = 4,
		eTSCT_ForwardAdj = 4,
		tsctAdjusted = 5,
		eTSCT_NonstopBackAdj = 5,
		tsctAdjustedByMonth = 6,
		eTSCT_NonstopForwardAdj = 6
	}

	public enum eSessionFlag
	{
		sfDailyFromIntraday = 1,
		eSF_DailyFromIntraday = 1
	}

	public enum eUserFormulaParameterType
	{
		ufptDouble = 0,
		eUFPT_Double = 0
	}

	/// <summary>
	/// The level with a recalc period has every name that a part tests to show that period (004
	/// tssRealTime, 005 tsslUpdateSnapshotsPerRecalcPeriod, 010 tslEachTick) and the names its
	/// dialogs enable the period for (tslEachTick, eTSSL_Recalc).
	/// </summary>
	public enum eTimeSeriesSubscriptionLevel
	{
		tslNone = 0,
		eTSSL_None = 0,
		tslEachBar = 1,
		eTSSL_RealTime = 1,
		tslEachTick = 2,
		eTSSL_Recalc = 2,
		tssRealTime = 2,
		tsslUpdateSnapshotsPerRecalcPeriod = 2
	}

	/// <summary>
	/// 004 fills a finished system's results on rsDone and enables them on rsSuccess. A value's
	/// name is its second spelling (Enum.ToString's search), so success shows as rsSuccess.
	/// </summary>
	public enum eRequestStatus
	{
		rsDone = 0,
		rsSuccess = 0,
		rsPending = 1,
		rsFailed = 2
	}
}
