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
	/// <summary>Each filter has the value of the eOrderStatus it selects; osfAll selects every one.</summary>
	public enum eOrderStatusFilter
	{
		osfAll = -1,
		osfCancelPending = eOrderStatus.osCancelPending,
		osfFilled = eOrderStatus.osFilled,
		osfModifyPending = eOrderStatus.osModifyPending,
		osfPending = eOrderStatus.osPending,
		osfPlacePending = eOrderStatus.osPlacePending,
		osfSuspended = eOrderStatus.osSuspended,
		osfUndefined = -2
	}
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

	/// <summary>
	/// The state of a request's answer; rsPending is the state between the request and its answer.
	/// </summary>
	public enum eRequestStatus
	{
		rsSuccess = 0,
		rsPending = 1,
		rsFailed = 2,
		rsCanceled = 3
	}

	public enum eTicksRequestType
	{
		tsrTimeRange,
		tsrSinceTime,
		tsrSinceTimeNotify,
		tsrCurrentNotify
	}

	public enum eTickFilter
	{
		tfNone,
		tfBid,
		tfBidLanNy,
		tfAsk,
		tfAskLanNy,
		tfTrade,
		tfTradeOffEx,
		tfTradeOnEx
	}

	public enum eTickPriceType
	{
		tptBid,
		tptAsk,
		tptTrade
	}

	public enum eCorrectionType
	{
		ctNone,
		ctCorrection
	}

	public enum eMarketState
	{
		msOpen
	}

	/// <summary>The instrument's properties: 016's VB form spells them ip*, its C# form ep*.</summary>
	public enum eInstrumentProperty
	{
		ipFullName = 0, epFullName = 0,
		ipDescription = 1, epDescription = 1,
		ipInstrumentID = 2, epInstrumentID = 2,
		ipCurrency = 3, epCurrency = 3,
		ipExpirationDate = 4, epExpirationDate = 4,
		ipFirstNoticeDate = 5, epFirstNoticeDate = 5,
		ipInitialMargin = 6, epInitialMargin = 6,
		ipMaintenanceMargin = 7, epMaintenanceMargin = 7,
		ipSessionMask = 8, epSessionMask = 8,
		ipCommodity = 9, epCommodity = 9,
		ipCountry = 10, epCountry = 10,
		ipMonthChar = 11, epMonthChar = 11,
		ipMonth = 12, epMonth = 12,
		ipStrike = 13, epStrike = 13,
		ipInstrumentType = 14, epInstrumentType = 14,
		ipYear = 15, epYear = 15,
		ipTickSize = 16, epTickSize = 16,
		ipTickValue = 17, epTickValue = 17,
		ipSessionNumber = 18, epSessionNumber = 18,
		ipNetChange = 19, epNetChange = 19,
		ipIsDownTick = 20, epIsDownTick = 20,
		ipIsUpTick = 21, epIsUpTick = 21,
		ipIsFastMarket = 22, epIsFastMarket = 22,
		ipTodayCTotalVolume = 23, epTodayCTotalVolume = 23,
		ipPreferredSessionName = 24, epPreferredSessionName = 24,
		ipDelayTime = 25, epDelayTime = 25,
		ipExchangeAbbreviation = 26, epExchangeAbbreviation = 26,
		ipLeadingContractName = 27, epLeadingContractName = 27,
		ipYesterdayCTotalVolume = 28, epYesterdayCTotalVolume = 28,
		ipFutureStyleOption = 29, epFutureStyleOption = 29,
		ipDTE = 30, epDaysToExpiration = 30,
		ipYCOI = 31, epChangeInOpenInterest = 31,
		ipWorkupSymbol = 32, epWorkup = 32,
		ipYearString = 33,
		epMarketState = 34,
		epExchangeID = 35
	}

	public enum eQuoteType
	{
		qtAsk,
		qtBid,
		qtTrade,
		qtCohUndAsk,
		qtCohUndBid,
		qtImpliedAsk,
		qtImpliedBid,
		qtOutrightAsk,
		qtOutrightBid,
		qtDayOpen,
		qtDayHigh,
		qtDayLow,
		qtIndicativeOpen,
		qtSettlement,
		qtYesterdaySettlement,
		qtMarker,
		qtTodayMarker
	}

	/// <summary>
	/// Distinct bits: 016 tests (type And X) = X for Combined, Implied and Outright in turn, so
	/// Combined must not be Implied Or Outright.
	/// </summary>
	public enum eDOMandBBAType
	{
		dbtImplied = 1,
		dbtOutright = 2,
		dbtCombined = 4,
		dbtBoth = 4
	}

	/// <summary>Bit flags that the forms combine with Or.</summary>
	public enum ePropertySubscriptionLevel
	{
		plslNoLevel = 0, psNone = 0,
		plslMarketState = 1, psMarketState = 1,
		plslNetChange = 2, psNetChange = 2,
		plslTotalVolumes = 4, psTotalVolumes = 4
	}

	/// <summary>Bit flags that the forms combine with Or.</summary>
	public enum eQuoteSubscriptionLevel
	{
		qslNoLevel = 0, qsNone = 0,
		qslQuotes = 1, qsQuote = 1,
		qslBBA = 2, qsBBO = 2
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

	public enum eOrderDuration { odDay }
	public enum eOrderLocalState { }
	public enum eOrderEvent { }
	public enum eFillStatus { fsNormal }
	public enum ePositionSubscriptionLevel { pslNone, pslEventsUpdates }

	/// <summary>The codes that the DataError handlers test (007 tests them as 102 and 125).</summary>
	public enum eErrorCode
	{
		ecUserLoggedOffByOtherSession = 102,
		ecCtiApiProcessNotFound = 125
	}

	/// <summary>Intraday is 0: 013 takes a HistoricalPeriod of 0 for an intraday request.</summary>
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
		hpUndefined = -1
	}

	/// <summary>The two spellings pair up in the order the request dialogs list them.</summary>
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

	/// <summary>A bit mask: the dialogs test the flag with And.</summary>
	public enum eSessionFlag
	{
		sfDailyFromIntraday = 1,
		eSF_DailyFromIntraday = 1
	}

	/// <summary>None, each bar (real time), each tick (recalculated per period).</summary>
	public enum eTimeSeriesSubscriptionLevel
	{
		tslNone = 0,
		eTSSL_None = 0,
		tslEachBar = 1,
		tssRealTime = 1,
		eTSSL_RealTime = 1,
		tslEachTick = 2,
		eTSSL_Recalc = 2,
		tsslUpdateSnapshotsPerRecalcPeriod = 2
	}

	public enum eUserFormulaParameterType
	{
		ufptDouble = 0,
		eUFPT_Double = 0,
		ufptInteger = 1
	}

	public enum eTradeSide
	{
		tsBuy = 0,
		tsSell = 1
	}

	public enum eTradingSystemStatistic
	{
		tssAvgLoss,
		tssAvgWin,
		tssAvgTrade,
		tssNumberOfLoses,
		tssNumberOfTrades,
		tssNumberOfWins,
		tssConsecLosesNum,
		tssConsecWinsNum,
		tssMaximumLose,
		tssMaximumWin,
		tssLargestLoserTrade,
		tssLargestWinnerTrade,
		tssAvgBarsInWinners,
		tssAvgBarsInLosers,
		tssAvgNumOfBars,
		tssAdjProfit,
		tssAdjProfitRiskFreeRate,
		tssAdjSrotinoRatio,
		tssAdjSharpeRatio,
		tssProfitFactor,
		tssNetProfit,
		tssROAPercent,
		tssTscForLongs,
		tssTscForShorts,
		tssMaxDrawdown,
		tssPercentProfitable,
		tssNetStdev,
		tssWinAvgTP,
		tssNet,
		tssSharpeRatio,
		tssDD,
		tssPayoffRatio,
		tssPercentProfit,
		tssAvgBar,
		tssMaxBar,
		tssWinAvgBar,
		tssLossAvgBar,
		tssNumTrades,
		tssNumWins,
		tssNumLosses,
		tssNumBreakeven,
		tssMAXNumberOfRecords,
		tssLongestLoss,
		tssMaxTrade,
		tssMinTrade,
		tssNumUpDays,
		tssNumDownDays,
		tssNumZeroDays,
		tssAvgWinDay,
		tssAvgLossDay,
		tssMaxDD,
		tssMinDD,
		tssNetDay,
		tssCum,
		tssCumDay,
		tssGrossProfit,
		tssGrossLoss
	}

	/// <summary>Where an order is in its life: on its way to the order server, working there, or done.</summary>
	public enum eOrderState
	{
		osInTransit,
		osActive,
		osCompleted
	}
}
