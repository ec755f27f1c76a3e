// Stand-in for the platform's API engine: the interop declarations that the 002 fragment names and
// does not hold. Members are added only where a program uses them.
using System;
using System.Collections;
using System.Runtime.InteropServices;

namespace QUAREVIA
{
	public partial interface CQGAPIConfig
	{
		bool CollectionsThrowException { get; set; }
		bool GatewayEnabled { get; set; }
		bool IncludeOrderTransactions { get; set; }
		bool NewInstrumentMode { get; set; }
		eReadyStatusCheck ReadyStatusCheck { get; set; }
		eTimeZone TimeZoneCode { get; set; }
		bool UseOrderSide { get; set; }
		ePositionSubscriptionLevel DefPositionSubscriptionLevel { get; set; }
		bool FireEventOnChangedPrices { get; set; }
	}
	public partial interface CQGDOMOrders { }
	public partial interface CQGDOMQuotes { }
	public partial interface CQGGWConnectionRequest { }
	public partial interface CQGGWTrade { }
	public partial interface CQGQFormulaDefinition { }
	public partial interface CQGQFormulaDefinitions { }
	public partial interface CQGTFlowBars { }
	public partial interface CQGTFlowBarsRequest { }
	public partial interface ICQGAPIConfig { }
	public partial interface ICQGAccountSummaries { }
	public partial interface ICQGAccountSummary { }
	public partial interface ICQGAccounts { }
	public partial interface ICQGAdvancedStudies { }
	public partial interface ICQGAdvancedStudy { }
	public partial interface ICQGAdvancedStudyDefinitions { }
	public partial interface ICQGAdvancedStudyRequest { }
	public partial interface ICQGAlgorithmicOrderDefinition { }
	public partial interface ICQGAlgorithmicOrderDefinitions { }
	public partial interface ICQGAlgorithmicOrderProperties { }
	public partial interface ICQGChangedTradeEntries { }
	public partial interface ICQGChangedTradeExits { }
	public partial interface ICQGCommodities { }
	public partial interface ICQGCommodityInstruments { }
	public partial interface ICQGCondition { }
	public partial interface ICQGConditionDefinitions { }
	public partial interface ICQGConditions { }
	public partial interface ICQGConstantVolumeBars { }
	public partial interface ICQGConstantVolumeBarsCollection { }
	public partial interface ICQGCurrencyRates { }
	public partial interface ICQGCurveDefinitions { }
	public partial interface ICQGCurveHeaders { }
	public partial interface ICQGCurves { }
	public partial interface ICQGCustomStudies { }
	public partial interface ICQGCustomStudy { }
	public partial interface ICQGCustomStudyDefinitions { }
	public partial interface ICQGCustomStudyRequest { }
	public partial interface ICQGDOMOrders { }
	public partial interface ICQGDOMQuotes { }
	public partial interface ICQGDataSourceSymbols { }
	public partial interface ICQGDataSources { }
	public partial interface ICQGExchanges { }
	public partial interface ICQGExecutionPatternParameters { }
	public partial interface ICQGManualFill { }
	public partial interface QUAREVIAAccount
	{
		int GWAccountID { get; }
		string GWAccountName { get; }
		int FcmID { get; }
		string FcmAccountID { get; }
		bool AutoSubscribeInstruments { get; set; }
	}
	public partial interface QUAREVIAAccountSummaries { }
	public partial interface QUAREVIAAccountSummary { }
	public partial interface QUAREVIAAccounts : IEnumerable
	{
		int Count { get; }
		QUAREVIAAccount this[int gw_account_id] { get; }
	}
	public partial interface QUAREVIAAdvancedStudies { }
	public partial interface QUAREVIAAdvancedStudy { }
	public partial interface QUAREVIAAdvancedStudyDefinition { }
	public partial interface QUAREVIAAdvancedStudyDefinitions { }
	public partial interface QUAREVIAAdvancedStudyRequest { }
	public partial interface QUAREVIAAlgorithmicOrderDefinition { }
	public partial interface QUAREVIAAlgorithmicOrderDefinitions { }
	public partial interface QUAREVIAAlgorithmicOrderParameters { }
	public partial interface QUAREVIAAlgorithmicOrderProperties { }
	public partial interface QUAREVIABarsTimestamps { }
	public partial interface QUAREVIABracketOrder { }
	public partial interface QUAREVIAChangedTradeEntries { }
	public partial interface QUAREVIAChangedTradeExits { }
	public partial interface QUAREVIACommodities { }
	public partial interface QUAREVIACommodityInstruments { }
	public partial interface QUAREVIACondition { }
	public partial interface QUAREVIAConditionDefinition { }
	public partial interface QUAREVIAConditionDefinitions { }
	public partial interface QUAREVIAConditionRequest { }
	public partial interface QUAREVIAConditions { }
	public partial interface QUAREVIAConstantVolumeBars { }
	public partial interface QUAREVIAConstantVolumeBarsCollection { }
	public partial interface QUAREVIAConstantVolumeBarsRequest { }
	public partial interface QUAREVIACurrencyRates { }
	public partial interface QUAREVIACurveDefinition { }
	public partial interface QUAREVIACurveDefinitions { }
	public partial interface QUAREVIACurveHeaders { }
	public partial interface QUAREVIACurves { }
	public partial interface QUAREVIACustomStudies { }
	public partial interface QUAREVIACustomStudy { }
	public partial interface QUAREVIACustomStudyDefinition { }
	public partial interface QUAREVIACustomStudyDefinitions { }
	public partial interface QUAREVIACustomStudyRequest { }
	public partial interface QUAREVIADataSource { }
	public partial interface QUAREVIADataSourceSymbols { }
	public partial interface QUAREVIADataSources { }
	public partial interface QUAREVIAError
	{
		int Code { get; }
		string Description { get; }
	}

	public partial interface QUAREVIAEnvironment
	{
		eConnectionStatus DataConnectionStatus { get; }
		eConnectionStatus GWConnectionStatus { get; }
		string GWLogonName { get; }
		DateTime LineTime { get; }
	}
	public partial interface QUAREVIAExecutionPattern { }
	public partial interface QUAREVIAExecutionPatternParameter { }
	public partial interface QUAREVIAHistoricalSessionsRequest { }
	public partial interface QUAREVIAInstrumentSubscriptionRequest { }
	public partial interface QUAREVIAInstrumentsGroup { }
	public partial interface QUAREVIAInstrumentsGroupRequest { }
	public class QUAREVIAManualFillClass { }
	public partial interface QUAREVIAManualFillRequest { }
	public partial interface QUAREVIAModifiedProperty { }
	public partial interface QUAREVIAOrder { }
	public partial interface QUAREVIAOrderActionRequest { }
	public partial interface QUAREVIAOrderConstructor { }
	public partial interface QUAREVIAOrderModify { }
	public partial interface QUAREVIAOrderProperties { }
	public partial interface QUAREVIAOrdersQuery { }
	public partial interface QUAREVIAOrdersRequest { }
	public partial interface QUAREVIAPointAndFigureBars { }
	public partial interface QUAREVIAPointAndFigureBarsRequest { }
	public partial interface QUAREVIAPosition { }
	public partial interface QUAREVIAPositionsStatement { }
	public partial interface QUAREVIAQuote { }
	public partial interface QUAREVIAQuotes { }
	public partial interface QUAREVIARangeBars { }
	public partial interface QUAREVIARangeBarsRequest { }
	public partial interface QUAREVIARenkoBars { }
	public partial interface QUAREVIARenkoBarsRequest { }
	public partial interface QUAREVIASessionsCollection : IEnumerable
	{
		int Count { get; }
		QUAREVIASessions this[int index] { get; }
	}

	public partial interface QUAREVIASessions : IEnumerable
	{
		string Name { get; }
		eSessionType Type { get; }
		int Count { get; }
		QUAREVIASession this[int index] { get; }
	}

	public partial interface QUAREVIASession
	{
		string Name { get; }
		int Number { get; }
		bool PrimaryFlag { get; }
		DateTime ActivationDate { get; }
		DateTime StartTime { get; }
		DateTime EndTime { get; }
		eSessionWeekDays WorkingWeekDays { get; }
	}
	public partial interface QUAREVIAStrategyDefinition { }
	public partial interface QUAREVIAStrategyQuoteRequest { }
	public partial interface QUAREVIAStringCollection { }
	public partial interface QUAREVIASubMinuteBars { }
	public partial interface QUAREVIASubMinuteBarsRequest { }
	public partial interface QUAREVIASummariesStatement { }
	public partial interface QUAREVIATicks { }
	public partial interface QUAREVIATicksRequest { }
	public partial interface QUAREVIATimedBars { }
	public partial interface QUAREVIATimedBarsRequest { }
	public partial interface QUAREVIATradingSystem { }
	public partial interface QUAREVIATradingSystemAddInfo { }
	public partial interface QUAREVIATradingSystemDefinitions { }
	public partial interface QUAREVIATradingSystemInsertInfo { }
	public partial interface QUAREVIATradingSystemRelationAddInfo { }
	public partial interface QUAREVIATradingSystemRemoveInfo { }
	public partial interface QUAREVIATradingSystemRequest { }
	public partial interface QUAREVIATradingSystemUpdateInfo { }
	public partial interface QUAREVIAYields { }
	public partial interface QUAREVIAYieldsRequest { }
	public partial interface _ICQGCELEvents_Event { }
	public partial interface _ICQGCELGeneralEvents_Event { }
	public partial interface _ICQGCELInstrumentEvents_Event { }

	[Guid("5fafc409-52ef-4885-85be-ac9d072d61df"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _ICQGCELGeneralEvents
	{
		void CELStarted();
		void LineTimeChanged(DateTime CurrentTime);
		void GWConnectionStatusChanged(eConnectionStatus cs);
		void DataConnectionStatusChanged(eConnectionStatus cs);
		void IsReady(ref eReadyStatus rs);
		void OnIdle();
		void DataError(object Object, string DataErrorString);
		void CurrencyRatesChanged(QUAREVIACurrencyRates CurrencyRates);
	}

	[Guid("af3d6f55-77b3-4468-9270-3752207e4619"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface _ICQGCELInstrumentEvents
	{
		void InstrumentSubscribed(string InstrumentFullName, QUAREVIAInstrument Instrument);
		void InstrumentChanged(QUAREVIAInstrument Instrument, QUAREVIAQuotes Quotes, QUAREVIAInstrumentProperties InstrumentProperties);
		void InstrumentDOMChanged(QUAREVIAInstrument Instrument, CQGDOMQuotes NewDomQuotes, CQGDOMQuotes OldDomQuotes);
		void IncorrectSymbol(string InstrumentFullName );
		void CommodityInstrumentsResolved(string CommodityName, eInstrumentType Category, QUAREVIACommodityInstruments Instruments);
		void InstrumentsGroupResolved(QUAREVIAInstrumentsGroup InstrumentGroup, QUAREVIAError Error);
		void InstrumentsGroupChanged(eChangeType ChangeType, QUAREVIAInstrumentsGroup InstrumentGroup, QUAREVIAStringCollection InstrumentNames);
	}

	public delegate void _ICQGCELEvents_AccountChangedEventHandler(eAccountChangeType change_type, QUAREVIAAccount quarevia_account, QUAREVIAPosition quarevia_position);
	public delegate void _ICQGCELEvents_AdvancedStudyAddedEventHandler(QUAREVIAAdvancedStudy quarevia_advanced_study);
	public delegate void _ICQGCELEvents_AdvancedStudyDefinitionsResolvedEventHandler(QUAREVIAAdvancedStudyDefinitions quarevia_advanced_study_definitions, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_AdvancedStudyInsertedEventHandler(QUAREVIAAdvancedStudy quarevia_advanced_study, int index_);
	public delegate void _ICQGCELEvents_AdvancedStudyRemovedEventHandler(QUAREVIAAdvancedStudy quarevia_advanced_study, int index_);
	public delegate void _ICQGCELEvents_AdvancedStudyResolvedEventHandler(QUAREVIAAdvancedStudy quarevia_advanced_study, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_AdvancedStudyUpdatedEventHandler(QUAREVIAAdvancedStudy quarevia_advanced_study, int index_);
	public delegate void _ICQGCELEvents_AlgorithmicOrderPlacedEventHandler(string guid_, QUAREVIAAlgorithmicOrderParameters main_params, QUAREVIAAlgorithmicOrderProperties custom_props);
	public delegate void _ICQGCELEvents_AlgorithmicOrderRegistrationCompleteEventHandler(string guid_, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_AllOrdersCanceledEventHandler(eOrderSideFilter order_side, QUAREVIAIntegerCollection gw_account_ids, QUAREVIAStringCollection instrument_names);
	public delegate void _ICQGCELEvents_AuthenticationStatusChangedEventHandler(eSessionStatus new_status, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_BarsTimestampsResolvedEventHandler(QUAREVIABarsTimestamps quarevia_bars_timestamps, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_CELStartedEventHandler();
	public delegate void _ICQGCELEvents_CommodityInstrumentsResolvedEventHandler(string commodity_name, eInstrumentType instrument_types, QUAREVIACommodityInstruments quarevia_commodity_intruments);
	public delegate void _ICQGCELEvents_ConditionAddedEventHandler(QUAREVIACondition quarevia_condition);
	public delegate void _ICQGCELEvents_ConditionDefinitionsResolvedEventHandler(QUAREVIAConditionDefinitions quarevia_condition_definitions, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_ConditionInsertedEventHandler(QUAREVIACondition quarevia_condition, int index_);
	public delegate void _ICQGCELEvents_ConditionRemovedEventHandler(QUAREVIACondition quarevia_condition, int index_);
	public delegate void _ICQGCELEvents_ConditionResolvedEventHandler(QUAREVIACondition quarevia_condition, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_ConditionUpdatedEventHandler(QUAREVIACondition quarevia_condition, int index_);
	public delegate void _ICQGCELEvents_ConstantVolumeBarsAddedEventHandler(QUAREVIAConstantVolumeBars quarevia_constant_volume_bars);
	public delegate void _ICQGCELEvents_ConstantVolumeBarsInsertedEventHandler(QUAREVIAConstantVolumeBars quarevia_constant_volume_bars, int index_);
	public delegate void _ICQGCELEvents_ConstantVolumeBarsRemovedEventHandler(QUAREVIAConstantVolumeBars quarevia_constant_volume_bars, int index_);
	public delegate void _ICQGCELEvents_ConstantVolumeBarsResolvedEventHandler(QUAREVIAConstantVolumeBars quarevia_constant_volume_bars, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_ConstantVolumeBarsUpdatedEventHandler(QUAREVIAConstantVolumeBars quarevia_constant_volume_bars, int index_);
	public delegate void _ICQGCELEvents_CurrencyRatesChangedEventHandler(QUAREVIACurrencyRates quarevia_currency_rates);
	public delegate void _ICQGCELEvents_CustomSessionsResolvedEventHandler(QUAREVIASessionsCollection quarevia_sessions_collection, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_CustomStudyAddedEventHandler(QUAREVIACustomStudy quarevia_custom_study);
	public delegate void _ICQGCELEvents_CustomStudyDefinitionsResolvedEventHandler(QUAREVIACustomStudyDefinitions quarevia_custom_study_definitions, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_CustomStudyInsertedEventHandler(QUAREVIACustomStudy quarevia_custom_study, int index_);
	public delegate void _ICQGCELEvents_CustomStudyRemovedEventHandler(QUAREVIACustomStudy quarevia_custom_study, int index_);
	public delegate void _ICQGCELEvents_CustomStudyResolvedEventHandler(QUAREVIACustomStudy quarevia_custom_study, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_CustomStudyUpdatedEventHandler(QUAREVIACustomStudy quarevia_custom_study, int index_);
	public delegate void _ICQGCELEvents_DataConnectionStatusChangedEventHandler(eConnectionStatus new_status);
	public delegate void _ICQGCELEvents_DataErrorEventHandler(object quarevia_error, string error_description);
	public delegate void _ICQGCELEvents_DataSourceSymbolsResolvedEventHandler(string data_source_abbreviation, QUAREVIADataSourceSymbols quarevia_data_source_symbols, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_DataSourcesResolvedEventHandler(QUAREVIADataSources quarevia_data_sources, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_ExpressionAddedEventHandler(QUAREVIAExpression quarevia_expression);
	public delegate void _ICQGCELEvents_ExpressionInsertedEventHandler(QUAREVIAExpression quarevia_expression, int index_);
	public delegate void _ICQGCELEvents_ExpressionRemovedEventHandler(QUAREVIAExpression quarevia_expression, int index_);
	public delegate void _ICQGCELEvents_ExpressionResolvedEventHandler(QUAREVIAExpression quarevia_expression, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_ExpressionUpdatedEventHandler(QUAREVIAExpression quarevia_expression, int index_);
	public delegate void _ICQGCELEvents_GWConnectionStatusChangedEventHandler(eConnectionStatus new_status);
	public delegate void _ICQGCELEvents_GWEnvironmentChangedEventHandler(eGWEnvChangeCode event_code, int account_id, int phase_);
	public delegate void _ICQGCELEvents_HistoricalSessionsResolvedEventHandler(QUAREVIASessionsCollection quarevia_historical_sessions, QUAREVIAHistoricalSessionsRequest quarevia_historical_sessions_request, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_ICConnectionStatusChangedEventHandler(eICConnectionStatus new_status);
	public delegate void _ICQGCELEvents_IncorrectSymbolEventHandler(string symbol_);
	public delegate void _ICQGCELEvents_InstrumentChangedEventHandler(QUAREVIAInstrument quarevia_instrument, QUAREVIAQuotes quarevia_quotes, QUAREVIAInstrumentProperties quarevia_instrument_properties);
	public delegate void _ICQGCELEvents_InstrumentDOMChangedEventHandler(QUAREVIAInstrument quarevia_instrument, CQGDOMQuotes prev_asks, CQGDOMQuotes prev_bids);
	public delegate void _ICQGCELEvents_InstrumentResolvedEventHandler(string Symbol, QUAREVIAInstrument quarevia_instrument, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_InstrumentSubscribedEventHandler(string symbol_, QUAREVIAInstrument quarevia_instrument);
	public delegate void _ICQGCELEvents_InstrumentsGroupChangedEventHandler(eChangeType change_type, QUAREVIAInstrumentsGroup instruments_group, QUAREVIAStringCollection instruments_names);
	public delegate void _ICQGCELEvents_InstrumentsGroupResolvedEventHandler(QUAREVIAInstrumentsGroup instruments_group, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_IsReadyEventHandler(out eReadyStatus ready_status);
	public delegate void _ICQGCELEvents_LineTimeChangedEventHandler(DateTime new_line_time);
	public delegate void _ICQGCELEvents_ManualFillChangedEventHandler(QUAREVIAManualFill quarevia_manual_fill, eManualFillUpdateType modify_type);
	public delegate void _ICQGCELEvents_ManualFillUpdateResolvedEventHandler(QUAREVIAManualFillRequest quarevia_manual_fill_request, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_ManualFillsResolvedEventHandler(QUAREVIAManualFills quarevia_manual_fills, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_Obsolete104EventHandler();
	public delegate void _ICQGCELEvents_Obsolete105EventHandler();
	public delegate void _ICQGCELEvents_Obsolete106EventHandler();
	public delegate void _ICQGCELEvents_Obsolete107EventHandler();
	public delegate void _ICQGCELEvents_Obsolete108EventHandler();
	public delegate void _ICQGCELEvents_OnIdleEventHandler();
	public delegate void _ICQGCELEvents_OnQueryProgressEventHandler(QUAREVIAOrdersQuery quarevia_orders_query, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_OrderChangedEventHandler(eChangeType change_type, QUAREVIAOrder quarevia_order, QUAREVIAOrderProperties old_properties, QUAREVIAFill quarevia_fill, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_PasswordChangedEventHandler(eSessionStatus request_status, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_PointAndFigureBarsAddedEventHandler(QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars);
	public delegate void _ICQGCELEvents_PointAndFigureBarsInsertedEventHandler(QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars, int index_);
	public delegate void _ICQGCELEvents_PointAndFigureBarsRemovedEventHandler(QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars, int index_);
	public delegate void _ICQGCELEvents_PointAndFigureBarsResolvedEventHandler(QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_PointAndFigureBarsUpdatedEventHandler(QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars, int index_);
	public delegate void _ICQGCELEvents_PositionsStatementResolvedEventHandler(QUAREVIAPositionsStatement quarevia_positions_statement, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_QFormulaCreatedEventHandler(string quarevia_qformula_name, CQGQFormulaDefinition quarevia_qformula_definition, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_QFormulaDefinitionResolvedEventHandler(CQGQFormulaDefinition quarevia_qformula_definition, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_QFormulaDefinitionResolvedExEventHandler(string quarevia_qformula_request_expr, CQGQFormulaDefinition quarevia_qformula_definition, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_QFormulaDefinitionsResolvedEventHandler(CQGQFormulaDefinitions quarevia_qformula_definitions, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_QFormulaDeletedEventHandler(string quarevia_qformula_name_or_number, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_RangeBarsAddedEventHandler(QUAREVIARangeBars quarevia_range_bars);
	public delegate void _ICQGCELEvents_RangeBarsInsertedEventHandler(QUAREVIARangeBars quarevia_range_bars, int index_);
	public delegate void _ICQGCELEvents_RangeBarsRemovedEventHandler(QUAREVIARangeBars quarevia_range_bars, int index_);
	public delegate void _ICQGCELEvents_RangeBarsResolvedEventHandler(QUAREVIARangeBars quarevia_range_bars, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_RangeBarsUpdatedEventHandler(QUAREVIARangeBars quarevia_range_bars, int index_);
	public delegate void _ICQGCELEvents_RenkoBarsAddedEventHandler(QUAREVIARenkoBars quarevia_renko_bars);
	public delegate void _ICQGCELEvents_RenkoBarsInsertedEventHandler(QUAREVIARenkoBars quarevia_renko_bars, int index_);
	public delegate void _ICQGCELEvents_RenkoBarsRemovedEventHandler(QUAREVIARenkoBars quarevia_renko_bars, int index_);
	public delegate void _ICQGCELEvents_RenkoBarsResolvedEventHandler(QUAREVIARenkoBars quarevia_renko_bars, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_RenkoBarsUpdatedEventHandler(QUAREVIARenkoBars quarevia_renko_bars, int index_);
	public delegate void _ICQGCELEvents_StrategyDefinitionProgressEventHandler(QUAREVIAStrategyDefinition quarevia_definition, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_StrategyQuoteRequestResolvedEventHandler(QUAREVIAStrategyQuoteRequest quarevia_strategy_quote_request, bool result, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_SubMinuteBarsAddedEventHandler(QUAREVIASubMinuteBars quarevia_subminute_bars);
	public delegate void _ICQGCELEvents_SubMinuteBarsInsertedEventHandler(QUAREVIASubMinuteBars quarevia_subminute_bars, int index_);
	public delegate void _ICQGCELEvents_SubMinuteBarsRemovedEventHandler(QUAREVIASubMinuteBars quarevia_subminute_bars, int index_);
	public delegate void _ICQGCELEvents_SubMinuteBarsResolvedEventHandler(QUAREVIASubMinuteBars quarevia_subminute_bars, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_SubMinuteBarsUpdatedEventHandler(QUAREVIASubMinuteBars quarevia_subminute_bars, int index_);
	public delegate void _ICQGCELEvents_SummariesStatementResolvedEventHandler(QUAREVIASummariesStatement quarevia_summaries_statement, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_TFlowBarsAddedEventHandler(CQGTFlowBars quarevia_tflow_bars);
	public delegate void _ICQGCELEvents_TFlowBarsInsertedEventHandler(CQGTFlowBars quarevia_tflow_bars, int index_);
	public delegate void _ICQGCELEvents_TFlowBarsRemovedEventHandler(CQGTFlowBars quarevia_tflow_bars, int index_);
	public delegate void _ICQGCELEvents_TFlowBarsResolvedEventHandler(CQGTFlowBars quarevia_tflow_bars, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_TFlowBarsUpdatedEventHandler(CQGTFlowBars quarevia_tflow_bars, int index_);
	public delegate void _ICQGCELEvents_TicksAddedEventHandler(QUAREVIATicks quarevia_ticks, int added_ticks_count);
	public delegate void _ICQGCELEvents_TicksRemovedEventHandler(QUAREVIATicks quarevia_ticks, int index_);
	public delegate void _ICQGCELEvents_TicksResolvedEventHandler(QUAREVIATicks quarevia_ticks, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_TimedBarsAddedEventHandler(QUAREVIATimedBars quarevia_timed_bars);
	public delegate void _ICQGCELEvents_TimedBarsInsertedEventHandler(QUAREVIATimedBars quarevia_timed_bars, int index_);
	public delegate void _ICQGCELEvents_TimedBarsRemovedEventHandler(QUAREVIATimedBars quarevia_timed_bars, int index_);
	public delegate void _ICQGCELEvents_TimedBarsResolvedEventHandler(QUAREVIATimedBars quarevia_timed_bars, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_TimedBarsUpdatedEventHandler(QUAREVIATimedBars quarevia_timed_bars, int index_);
	public delegate void _ICQGCELEvents_TradableCommoditiesResolvedEventHandler(int gw_account_id, QUAREVIACommodities quarevia_commodities, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_TradableExchangesResolvedEventHandler(int gw_account_id, QUAREVIAExchanges quarevia_exchanges, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_TradingSystemAddNotificationEventHandler(QUAREVIATradingSystem quarevia_trading_system, QUAREVIATradingSystemAddInfo quarevia_trading_system_add_info);
	public delegate void _ICQGCELEvents_TradingSystemDefinitionsResolvedEventHandler(QUAREVIATradingSystemDefinitions quarevia_trading_system_definitions, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_TradingSystemInsertNotificationEventHandler(QUAREVIATradingSystem quarevia_trading_system, QUAREVIATradingSystemInsertInfo quarevia_trading_system_insert_info);
	public delegate void _ICQGCELEvents_TradingSystemRemoveNotificationEventHandler(QUAREVIATradingSystem quarevia_trading_system, QUAREVIATradingSystemRemoveInfo quarevia_trading_system_remove_info);
	public delegate void _ICQGCELEvents_TradingSystemResolvedEventHandler(QUAREVIATradingSystem quarevia_trading_system, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_TradingSystemTradeRelationAddNotificationEventHandler(QUAREVIATradingSystem quarevia_trading_system, QUAREVIATradingSystemRelationAddInfo quarevia_trading_system_relation_add_info);
	public delegate void _ICQGCELEvents_TradingSystemUpdateNotificationEventHandler(QUAREVIATradingSystem quarevia_trading_system, QUAREVIATradingSystemUpdateInfo quarevia_trading_system_update_info);
	public delegate void _ICQGCELEvents_YieldsAddedEventHandler(QUAREVIAYields quarevia_yields);
	public delegate void _ICQGCELEvents_YieldsInsertedEventHandler(QUAREVIAYields quarevia_yields, int index_);
	public delegate void _ICQGCELEvents_YieldsRemovedEventHandler(QUAREVIAYields quarevia_yields, int index_);
	public delegate void _ICQGCELEvents_YieldsResolvedEventHandler(QUAREVIAYields quarevia_yields, QUAREVIAError quarevia_error);
	public delegate void _ICQGCELEvents_YieldsUpdatedEventHandler(QUAREVIAYields quarevia_yields, int index_);
	public delegate void _ICQGCELGeneralEvents_CELStartedEventHandler();
	public delegate void _ICQGCELGeneralEvents_CurrencyRatesChangedEventHandler(QUAREVIACurrencyRates quarevia_currency_rates);
	public delegate void _ICQGCELGeneralEvents_DataConnectionStatusChangedEventHandler(eConnectionStatus new_status);
	public delegate void _ICQGCELGeneralEvents_DataErrorEventHandler(object quarevia_error, string error_description);
	public delegate void _ICQGCELGeneralEvents_GWConnectionStatusChangedEventHandler(eConnectionStatus new_status);
	public delegate void _ICQGCELGeneralEvents_IsReadyEventHandler(out eReadyStatus ready_status);
	public delegate void _ICQGCELGeneralEvents_LineTimeChangedEventHandler(DateTime new_line_time);
	public delegate void _ICQGCELGeneralEvents_OnIdleEventHandler();
	public delegate void _ICQGCELInstrumentEvents_CommodityInstrumentsResolvedEventHandler(string commodity_name, eInstrumentType instrument_types, QUAREVIACommodityInstruments quarevia_commodity_intruments);
	public delegate void _ICQGCELInstrumentEvents_IncorrectSymbolEventHandler(string symbol_);
	public delegate void _ICQGCELInstrumentEvents_InstrumentChangedEventHandler(QUAREVIAInstrument quarevia_instrument, QUAREVIAQuotes quarevia_quotes, QUAREVIAInstrumentProperties quarevia_instrument_properties);
	public delegate void _ICQGCELInstrumentEvents_InstrumentDOMChangedEventHandler(QUAREVIAInstrument quarevia_instrument, CQGDOMQuotes prev_asks, CQGDOMQuotes prev_bids);
	public delegate void _ICQGCELInstrumentEvents_InstrumentSubscribedEventHandler(string symbol_, QUAREVIAInstrument quarevia_instrument);
	public delegate void _ICQGCELInstrumentEvents_InstrumentsGroupChangedEventHandler(eChangeType change_type, QUAREVIAInstrumentsGroup instruments_group, QUAREVIAStringCollection instruments_names);
	public delegate void _ICQGCELInstrumentEvents_InstrumentsGroupResolvedEventHandler(QUAREVIAInstrumentsGroup instruments_group, QUAREVIAError quarevia_error);
}
