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
	public enum eChangeType
	{
		ctAdded,
		ctChanged
	}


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
	public enum eExecutionPatternParameterType { eppt_Bool, eppt_Double, eppt_Int32, eppt_String, eppt_Object, eppt_Collection, eppt_CollectionItem }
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
	public enum eOrderSide { osdUndefined, osdBuy, osdSell }
	public enum eOrderSideFilter { }
	public enum eOrderStatusFilter { osfAll }
	public enum eOrderType { otUndefined, otStop, otMarket, otLimit, otStopLimit }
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

	/// <summary>An order's status as the order server reports it.</summary>
	public enum eOrderStatus
	{
		osCancelPending,
		osCanceled,
		osFailed,
		osFilled,
		osModifyPending,
		osPending,
		osPlaced,
		osPlacePending,
		osSuspended,
		osAtRisk,
		osExpired,
		osPriceUpdate,
		osRejected,
		osSigned,
		osSigningPending,
		osUnknown,
		osLocalPlacePending
	}

	/// <summary>An order's property; the spellings of 011, 014 and 020 share the values.</summary>
	public enum eOrderProperty
	{
		opGWOrderID,
		opAccount,
		opInstrument,
		opType,
		opSide,
		opQuantity,
		opLimitPrice,
		opStopPrice,
		opDuration,
		opStatus,
		opFilledQuantity,
		opPlaceTime,
		opUEName,
		opLocalState,
		opEvent,
		oeOrderQty = opQuantity,
		oeLimitPrice = opLimitPrice,
		oeStopPrice = opStopPrice,
		eOrderProperty_Quantity = opQuantity,
		eOrderProperty_LimitPrice = opLimitPrice,
		eOrderProperty_StopPrice = opStopPrice
	}
}
