/*
 * Declares the callbacks through which a COM component reports back to managed code. The reports
 * cover connection and session status, instrument quotes and depth, accounts and orders, and the
 * outcome of asynchronous requests for bars, ticks, studies, conditions, trading systems,
 * statements and formulas. A managed class implements the interface, and the component reaches
 * each method through IDispatch, choosing it by DispId rather than by name or position. Most
 * request outcomes arrive as a Resolved call that carries the result object together with an error
 * object, and most data series also have Added, Updated, Inserted and Removed calls.
 */
namespace QUAREVIA
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// InterfaceType value 2 is ComInterfaceType.InterfaceIsIDispatch, so incoming calls go through
    /// IDispatch.Invoke and are routed by DispId. The Guid is the interface id COM uses for this
    /// type and must stay equal to the id the component expects. Because the type is ComImport, a
    /// C# implementer must provide a body for every member, including the Obsolete placeholders.
    /// </summary>
    [ComImport, Guid("a17eb2fc-e18c-4922-a7c0-6b4c07902fd7"), InterfaceType((short) 2), TypeLibType(0x1000)]
    public interface _ICQGCELEvents
    {
        /// <summary>
        /// DispIds run from 1 to 123 with no gaps or repeats, but they mix decimal and hex: 0x10 is
        /// 16 and follows 15, and 20 follows 0x13, which is 19. The caller dispatches by number, so
        /// changing an id silently reroutes or drops that callback, while reordering the members
        /// has no effect.
        /// </summary>
        [DispId(1)]
        void LineTimeChanged([In] DateTime new_line_time);
        [DispId(2)]
        void GWConnectionStatusChanged([In] eConnectionStatus new_status);
        [DispId(3)]
        void DataConnectionStatusChanged([In] eConnectionStatus new_status);
        [DispId(4)]
        void InstrumentSubscribed([In, MarshalAs(UnmanagedType.BStr)] string symbol_, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument);
        [DispId(5)]
        void InstrumentChanged([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAQuotes quarevia_quotes, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrumentProperties quarevia_instrument_properties);
        [DispId(6)]
        void InstrumentDOMChanged([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument, [In, MarshalAs(UnmanagedType.Interface)] CQGDOMQuotes prev_asks, [In, MarshalAs(UnmanagedType.Interface)] CQGDOMQuotes prev_bids);
        [DispId(7)]
        void AccountChanged([In] eAccountChangeType change_type, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAPosition quarevia_position);
        /// <summary>
        /// The sink answers the library by writing ready_status rather than just being notified.
        /// </summary>
        [DispId(8)]
        void IsReady(ref eReadyStatus ready_status);
        [DispId(9)]
        void OnIdle();
        [DispId(10)]
        void DataError([In, MarshalAs(UnmanagedType.IDispatch)] object quarevia_error, [In, MarshalAs(UnmanagedType.BStr)] string error_description);
        [DispId(11)]
        void CELStarted();
        [DispId(12)]
        void IncorrectSymbol([In, MarshalAs(UnmanagedType.BStr)] string symbol_);
        [DispId(13)]
        void CommodityInstrumentsResolved([In, MarshalAs(UnmanagedType.BStr)] string commodity_name, [In] eInstrumentType instrument_types, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIACommodityInstruments quarevia_commodity_intruments);
        [DispId(14)]
        void GWEnvironmentChanged([In] eGWEnvChangeCode event_code, [In] int account_id, [In] int phase_);
        [DispId(15)]
        void CurrencyRatesChanged([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACurrencyRates quarevia_currency_rates);
        [DispId(0x10)]
        void OnQueryProgress([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAOrdersQuery quarevia_orders_query, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        /// <summary>
        /// One callback covers every order change; change_type tells which, and old_properties,
        /// quarevia_fill and quarevia_error need not all be meaningful for every kind, so check
        /// each before use.
        /// </summary>
        [DispId(0x11)]
        void OrderChanged([In] eChangeType change_type, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAOrder quarevia_order, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAOrderProperties old_properties, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAFill quarevia_fill, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x12)]
        void DataSourcesResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIADataSources quarevia_data_sources, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x13)]
        void DataSourceSymbolsResolved([In, MarshalAs(UnmanagedType.BStr)] string data_source_abbreviation, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIADataSourceSymbols quarevia_data_source_symbols, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(20)]
        void CustomSessionsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIASessionsCollection quarevia_sessions_collection, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x15)]
        void TradableCommoditiesResolved([In] int gw_account_id, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIACommodities quarevia_commodities, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x16)]
        void TicksResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATicks quarevia_ticks, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x17)]
        void TicksAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATicks quarevia_ticks, [In] int added_ticks_count);
        [DispId(0x18)]
        void TimedBarsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATimedBars quarevia_timed_bars, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x19)]
        void TimedBarsAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATimedBars quarevia_timed_bars);
        [DispId(0x1a)]
        void TimedBarsUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATimedBars quarevia_timed_bars, [In] int index_);
        [DispId(0x1b)]
        void ConstantVolumeBarsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAConstantVolumeBars quarevia_constant_volume_bars, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x1c)]
        void ConstantVolumeBarsAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAConstantVolumeBars quarevia_constant_volume_bars);
        [DispId(0x1d)]
        void ConstantVolumeBarsUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAConstantVolumeBars quarevia_constant_volume_bars, [In] int index_);
        [DispId(30)]
        void PointAndFigureBarsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x1f)]
        void PointAndFigureBarsAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars);
        [DispId(0x20)]
        void PointAndFigureBarsUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars, [In] int index_);
        [DispId(0x21)]
        void YieldsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAYields quarevia_yields, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x22)]
        void YieldsAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAYields quarevia_yields);
        [DispId(0x23)]
        void YieldsUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAYields quarevia_yields, [In] int index_);
        [DispId(0x24)]
        void TFlowBarsResolved([In, MarshalAs(UnmanagedType.Interface)] CQGTFlowBars quarevia_tflow_bars, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x25)]
        void TFlowBarsAdded([In, MarshalAs(UnmanagedType.Interface)] CQGTFlowBars quarevia_tflow_bars);
        [DispId(0x26)]
        void TFlowBarsUpdated([In, MarshalAs(UnmanagedType.Interface)] CQGTFlowBars quarevia_tflow_bars, [In] int index_);
        [DispId(0x27)]
        void CustomStudyDefinitionsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACustomStudyDefinitions quarevia_custom_study_definitions, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(40)]
        void TradingSystemDefinitionsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystemDefinitions quarevia_trading_system_definitions, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x29)]
        void ConditionDefinitionsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAConditionDefinitions quarevia_condition_definitions, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x2a)]
        void QFormulaDefinitionsResolved([In, MarshalAs(UnmanagedType.Interface)] CQGQFormulaDefinitions quarevia_qformula_definitions, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x2b)]
        void CustomStudyResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACustomStudy quarevia_custom_study, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x2c)]
        void CustomStudyAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACustomStudy quarevia_custom_study);
        [DispId(0x2d)]
        void CustomStudyUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACustomStudy quarevia_custom_study, [In] int index_);
        [DispId(0x2e)]
        void ConditionResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACondition quarevia_condition, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x2f)]
        void ConditionAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACondition quarevia_condition);
        [DispId(0x30)]
        void ConditionUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACondition quarevia_condition, [In] int index_);
        [DispId(0x31)]
        void TradingSystemResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystem quarevia_trading_system, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(50)]
        void TradingSystemAddNotification([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystem quarevia_trading_system, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystemAddInfo quarevia_trading_system_add_info);
        [DispId(0x33)]
        void TradingSystemUpdateNotification([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystem quarevia_trading_system, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystemUpdateInfo quarevia_trading_system_update_info);
        [DispId(0x34)]
        void ExpressionResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAExpression quarevia_expression, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x35)]
        void ExpressionAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAExpression quarevia_expression);
        [DispId(0x36)]
        void ExpressionUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAExpression quarevia_expression, [In] int index_);
        [DispId(0x37)]
        void AlgorithmicOrderRegistrationComplete([In, MarshalAs(UnmanagedType.BStr)] string guid_, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(56)]
        void AlgorithmicOrderPlaced([In, MarshalAs(UnmanagedType.BStr)] string guid_, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAlgorithmicOrderParameters main_params, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAlgorithmicOrderProperties custom_props);
        [DispId(0x39)]
        void TimedBarsInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATimedBars quarevia_timed_bars, [In] int index_);
        [DispId(0x3a)]
        void TimedBarsRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATimedBars quarevia_timed_bars, [In] int index_);
        [DispId(0x3b)]
        void ConstantVolumeBarsInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAConstantVolumeBars quarevia_constant_volume_bars, [In] int index_);
        [DispId(60)]
        void ConstantVolumeBarsRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAConstantVolumeBars quarevia_constant_volume_bars, [In] int index_);
        [DispId(0x3d)]
        void PointAndFigureBarsInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars, [In] int index_);
        [DispId(0x3e)]
        void PointAndFigureBarsRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars, [In] int index_);
        [DispId(0x3f)]
        void YieldsInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAYields quarevia_yields, [In] int index_);
        [DispId(0x40)]
        void YieldsRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAYields quarevia_yields, [In] int index_);
        [DispId(0x41)]
        void TFlowBarsInserted([In, MarshalAs(UnmanagedType.Interface)] CQGTFlowBars quarevia_tflow_bars, [In] int index_);
        [DispId(0x42)]
        void TFlowBarsRemoved([In, MarshalAs(UnmanagedType.Interface)] CQGTFlowBars quarevia_tflow_bars, [In] int index_);
        [DispId(0x43)]
        void ExpressionInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAExpression quarevia_expression, [In] int index_);
        [DispId(0x44)]
        void ExpressionRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAExpression quarevia_expression, [In] int index_);
        [DispId(0x45)]
        void ConditionInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACondition quarevia_condition, [In] int index_);
        [DispId(70)]
        void ConditionRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACondition quarevia_condition, [In] int index_);
        [DispId(0x47)]
        void CustomStudyInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACustomStudy quarevia_custom_study, [In] int index_);
        [DispId(0x48)]
        void CustomStudyRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIACustomStudy quarevia_custom_study, [In] int index_);
        [DispId(0x49)]
        void ICConnectionStatusChanged([In] eICConnectionStatus new_status);
        [DispId(0x4a)]
        void AllOrdersCanceled([In] eOrderSideFilter order_side, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAIntegerCollection gw_account_ids, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAStringCollection instrument_names);
        [DispId(0x4b)]
        void InstrumentsGroupResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrumentsGroup instruments_group, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x4c)]
        void InstrumentsGroupChanged([In] eChangeType change_type, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrumentsGroup instruments_group, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAStringCollection instruments_names);
        [DispId(0x4d)]
        void BarsTimestampsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIABarsTimestamps quarevia_bars_timestamps, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x4e)]
        void StrategyDefinitionProgress([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAStrategyDefinition quarevia_definition, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x4f)]
        void TradingSystemInsertNotification([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystem quarevia_trading_system, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystemInsertInfo quarevia_trading_system_insert_info);
        [DispId(80)]
        void TradingSystemRemoveNotification([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystem quarevia_trading_system, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystemRemoveInfo quarevia_trading_system_remove_info);
        [DispId(0x51)]
        void TradingSystemTradeRelationAddNotification([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystem quarevia_trading_system, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystemRelationAddInfo quarevia_trading_system_relation_add_info);
        [DispId(0x52)]
        void TradableExchangesResolved([In] int gw_account_id, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAExchanges quarevia_exchanges, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x53)]
        void HistoricalSessionsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIASessionsCollection quarevia_historical_sessions, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAHistoricalSessionsRequest quarevia_historical_sessions_request, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x54)]
        void SummariesStatementResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIASummariesStatement quarevia_summaries_statement, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x55)]
        void PositionsStatementResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAPositionsStatement quarevia_positions_statement, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x56)]
        void ManualFillUpdateResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAManualFillRequest quarevia_manual_fill_request, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x57)]
        void ManualFillsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAManualFills quarevia_manual_fills, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x58)]
        void ManualFillChanged([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAManualFill quarevia_manual_fill, [In] eManualFillUpdateType modify_type);
        [DispId(0x59)]
        void AuthenticationStatusChanged([In] eSessionStatus new_status, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(90)]
        void PasswordChanged([In] eSessionStatus request_status, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x5b)]
        void AdvancedStudyDefinitionsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAdvancedStudyDefinitions quarevia_advanced_study_definitions, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x5c)]
        void AdvancedStudyResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAdvancedStudy quarevia_advanced_study, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x5d)]
        void AdvancedStudyAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAdvancedStudy quarevia_advanced_study);
        [DispId(0x5e)]
        void AdvancedStudyUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAdvancedStudy quarevia_advanced_study, [In] int index_);
        [DispId(0x5f)]
        void AdvancedStudyInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAdvancedStudy quarevia_advanced_study, [In] int index_);
        [DispId(0x60)]
        void AdvancedStudyRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAAdvancedStudy quarevia_advanced_study, [In] int index_);
        [DispId(0x61)]
        void SubMinuteBarsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIASubMinuteBars quarevia_subminute_bars, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x62)]
        void SubMinuteBarsAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIASubMinuteBars quarevia_subminute_bars);
        [DispId(0x63)]
        void SubMinuteBarsUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIASubMinuteBars quarevia_subminute_bars, [In] int index_);
        [DispId(100)]
        void SubMinuteBarsInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIASubMinuteBars quarevia_subminute_bars, [In] int index_);
        [DispId(0x65)]
        void SubMinuteBarsRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIASubMinuteBars quarevia_subminute_bars, [In] int index_);
        [DispId(0x66)]
        void InstrumentResolved([In, MarshalAs(UnmanagedType.BStr)] string Symbol, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x67)]
        void StrategyQuoteRequestResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIAStrategyQuoteRequest quarevia_strategy_quote_request, [In] bool result, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x68)]
        void Obsolete104();
        [DispId(0x69)]
        void Obsolete105();
        [DispId(0x6a)]
        void Obsolete106();
        [DispId(0x6b)]
        void Obsolete107();
        [DispId(0x6c)]
        void Obsolete108();
        [DispId(0x6d)]
        void RenkoBarsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARenkoBars quarevia_renko_bars, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(110)]
        void RenkoBarsAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARenkoBars quarevia_renko_bars);
        [DispId(0x6f)]
        void RenkoBarsUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARenkoBars quarevia_renko_bars, [In] int index_);
        [DispId(0x70)]
        void RenkoBarsInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARenkoBars quarevia_renko_bars, [In] int index_);
        [DispId(0x71)]
        void RenkoBarsRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARenkoBars quarevia_renko_bars, [In] int index_);
        [DispId(0x72)]
        void RangeBarsResolved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARangeBars quarevia_range_bars, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x73)]
        void RangeBarsAdded([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARangeBars quarevia_range_bars);
        [DispId(0x74)]
        void RangeBarsUpdated([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARangeBars quarevia_range_bars, [In] int index_);
        [DispId(0x75)]
        void RangeBarsInserted([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARangeBars quarevia_range_bars, [In] int index_);
        [DispId(0x76)]
        void RangeBarsRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIARangeBars quarevia_range_bars, [In] int index_);
        [DispId(0x77)]
        void TicksRemoved([In, MarshalAs(UnmanagedType.Interface)] QUAREVIATicks quarevia_ticks, [In] int index_);
        [DispId(120)]
        void QFormulaDefinitionResolved([In, MarshalAs(UnmanagedType.Interface)] CQGQFormulaDefinition quarevia_qformula_definition, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x79)]
        void QFormulaCreated([In, MarshalAs(UnmanagedType.BStr)] string quarevia_qformula_name, [In, MarshalAs(UnmanagedType.Interface)] CQGQFormulaDefinition quarevia_qformula_definition, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x7a)]
        void QFormulaDeleted([In, MarshalAs(UnmanagedType.BStr)] string quarevia_qformula_name_or_number, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
        [DispId(0x7b)]
        void QFormulaDefinitionResolvedEx([In, MarshalAs(UnmanagedType.BStr)] string quarevia_qformula_request_expr, [In, MarshalAs(UnmanagedType.Interface)] CQGQFormulaDefinition quarevia_qformula_definition, [In, MarshalAs(UnmanagedType.Interface)] QUAREVIAError quarevia_error);
    }
}
