/*
 * Declares the managed view of a COM interface whose methods are all carried out on the COM side
 * and reached through the runtime's COM interop. Most features share one cycle. A Create method
 * returns a request object, the matching Request method takes that object and returns a result
 * object, and the matching Remove method takes the result back, while RemoveAll takes no argument.
 * Many Request methods return nothing, so their outcome is not delivered through the call itself.
 * Orders are built through CreateOrder and its by-name, strategy, constructor, chain and bracket
 * variants. Bulk cancel and activate calls act on existing orders, and read-only properties at the
 * end expose the accounts, instruments and collections.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QUAREVIA;

/// <summary>
/// ComImport with this Guid makes the runtime treat the interface as an existing COM interface with
/// that identifier, so changing the GUID stops the runtime from obtaining it from the COM object.
/// For an imported interface, the order of declarations fixes the slot each member occupies.
/// Members must therefore not be reordered, or inserted or removed in the middle. Each DispId must
/// also stay as it is, because dispatch-based calls select the member by that number.
/// </summary>
[ComImport]
[Guid("C8394A08-EAC1-4902-AFF5-186C5EA80603")]
[TypeLibType(4176)]
public interface ICQGCEL
{
	/// <summary>
	/// get_Configuration and set_Configuration share DispId 1 and carry SpecialName, which makes
	/// them the read and write halves of one Configuration property. The setter takes the
	/// CQGCELConfiguration by reference marked In, so the value is passed into the call and not
	/// copied back out.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(1)]
	[SpecialName]
	CQGCELConfiguration get_Configuration();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(1)]
	[SpecialName]
	void set_Configuration([In] ref CQGCELConfiguration pVal);

	/// <summary>
	/// Startup and Shutdown take no arguments and return nothing; IsStarted near the end is the
	/// bool property to read rather than a return value.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(12)]
	void Startup();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(13)]
	void Shutdown();

	/// <summary>
	/// NewInstrument takes a symbol string and returns nothing, so the instrument object is not
	/// handed back by this call. RemoveInstrument later takes a QUAREVIAInstrument object, not the
	/// symbol, and RemoveAllInstruments takes no argument at all.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(14)]
	void NewInstrument([In][MarshalAs(UnmanagedType.BStr)] string symbol_);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(15)]
	void RemoveInstrument([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(16)]
	void RemoveAllInstruments();

	/// <summary>
	/// The argument is an object marshalled as a COM VARIANT (UnmanagedType.Struct), so this one
	/// method accepts both plain values and interface objects from this API.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(17)]
	bool IsValid([In][MarshalAs(UnmanagedType.Struct)] object value_or_object);

	/// <summary>
	/// tradable_only defaults to false. As with every C# optional parameter in this interface, the
	/// default is compiled into each caller's call, so changing a default here affects only callers
	/// that are recompiled.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(18)]
	void RequestCommodityInstruments([In][MarshalAs(UnmanagedType.BStr)] string commodity_name, [In] eInstrumentType instrument_types, [In] bool tradable_only = false);

	/// <summary>
	/// CreateOrder needs an instrument, an account and a quantity; side, limit price, stop price
	/// and the name part are optional, with the side defaulting to osdUndefined and both prices to
	/// 0.0. CreateOrderByInstrumentName takes the same parameters in the same order, except that it
	/// names the instrument by a string instead of taking an object.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(19)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrder CreateOrder([In] eOrderType order_type, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account, [In] int order_quantity, [In] eOrderSide order_side = eOrderSide.osdUndefined, [In] double limit_price = 0.0, [In] double stop_price = 0.0, [In][MarshalAs(UnmanagedType.BStr)] string ue_name_part = "");

	/// <summary>
	/// Every argument is optional: account and instrument default to null, the two flags to false
	/// and the side to osdUndefined. This method has a parked_ flag that ActivateAllOrders lacks,
	/// so the two lists do not line up. A positional argument meant for order_side sits fifth here
	/// but fourth in ActivateAllOrders.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(20)]
	void CancelAllOrders([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account = null, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument = null, [In] bool from_all_traders = false, [In] bool parked_ = false, [In] eOrderSide order_side = eOrderSide.osdUndefined);

	/// <summary>
	/// ActivateAllOrders shares CancelAllOrders' filters except parked_. When the filters are built
	/// as one object instead, CancelAllOrdersEx and ActivateAllOrdersEx take a single
	/// QUAREVIAOrderActionRequest.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(21)]
	void ActivateAllOrders([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account = null, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument = null, [In] bool from_all_traders = false, [In] eOrderSide order_side = eOrderSide.osdUndefined);

	/// <summary>
	/// QueryOrders is the only method here whose optional parameters use the Optional and
	/// DefaultParameterValue attributes instead of C# default syntax. date_ uses DateTimeConstant
	/// because a DateTime cannot be written as a C# constant default. The account is required, the
	/// instrument defaults to null and the status filter to osfAll. The result type is the same
	/// QUAREVIAOrdersQuery that RequestOrders returns.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(22)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrdersQuery QueryOrders([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account, [In][Optional][DefaultParameterValue(null)][MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrument quarevia_instrument, [In][Optional][DefaultParameterValue(eOrderStatusFilter.osfAll)] eOrderStatusFilter status_filter, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime date_, [In] eOrderSide order_side = eOrderSide.osdUndefined);

	/// <summary>
	/// RequestDataSources returns nothing; RequestDataSourceSymbols then takes a data source
	/// abbreviation string, and RequestCustomSessions takes no argument.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(23)]
	void RequestDataSources();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(24)]
	void RequestDataSourceSymbols([In][MarshalAs(UnmanagedType.BStr)] string data_source_abbreviation);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(25)]
	void RequestCustomSessions();

	/// <summary>
	/// gw_account_id defaults to 0 here and in RequestTradableExchanges, whereas
	/// QuerySummariesStatement, QueryPositionsStatement and RequestManualFills require it.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(26)]
	void RequestTradableCommodities([In] int gw_account_id = 0);

	/// <summary>
	/// Ticks follow the request cycle. CreateTicksRequest returns a request, RequestTicks takes it
	/// and returns a QUAREVIATicks, and RemoveTicks takes that returned object back. The AllTicks
	/// property near the end exposes a QUAREVIATicksCollection.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(27)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIATicksRequest CreateTicksRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(28)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIATicks RequestTicks([In][MarshalAs(UnmanagedType.Interface)] QUAREVIATicksRequest quarevia_ticks_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(29)]
	void RemoveTicks([In][MarshalAs(UnmanagedType.Interface)] QUAREVIATicks quarevia_ticks);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(30)]
	void RemoveAllTicks();

	/// <summary>
	/// Timed bars follow the same Create, Request, Remove cycle. A QUAREVIATimedBarsRequest built
	/// here also fits RequestBarsTimestamps, which takes the same request type but returns a
	/// QUAREVIABarsTimestamps instead of bars.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(32)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIATimedBarsRequest CreateTimedBarsRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(33)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIATimedBars RequestTimedBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIATimedBarsRequest quarevia_timed_bars_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(34)]
	void RemoveTimedBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIATimedBars quarevia_timed_bars);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(35)]
	void RemoveAllTimedBars();

	/// <summary>
	/// Constant volume bars, point and figure bars and yields below repeat the Create, Request,
	/// Remove, RemoveAll cycle, each with its own request and result types. A result of one kind
	/// therefore fails the compiler's type check when passed to another kind's Remove method.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(37)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAConstantVolumeBarsRequest CreateConstantVolumeBarsRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(38)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAConstantVolumeBars RequestConstantVolumeBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAConstantVolumeBarsRequest quarevia_constant_volume_bars_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(39)]
	void RemoveConstantVolumeBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAConstantVolumeBars quarevia_constant_volume_bars);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(40)]
	void RemoveAllConstantVolumeBars();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(42)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAPointAndFigureBarsRequest CreatePointAndFigureBarsRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(43)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAPointAndFigureBars RequestPointAndFigureBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAPointAndFigureBarsRequest quarevia_point_and_figure_bars_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(44)]
	void RemovePointAndFigureBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAPointAndFigureBars quarevia_point_and_figure_bars);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(45)]
	void RemoveAllPointAndFigureBars();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(47)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAYieldsRequest CreateYieldsRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(48)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAYields RequestYields([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAYieldsRequest quarevia_yields_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(49)]
	void RemoveYields([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAYields quarevia_yields);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(50)]
	void RemoveAllYields();

	/// <summary>
	/// Unlike the neighbouring bar groups, the TFlow group's request, result and Remove argument
	/// are the CQG-prefixed types CQGTFlowBarsRequest and CQGTFlowBars. Only objects of those types
	/// satisfy RequestTFlowBars and RemoveTFlowBars.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(52)]
	[return: MarshalAs(UnmanagedType.Interface)]
	CQGTFlowBarsRequest CreateTFlowBarsRequest();

	/// <summary>
	/// This method and its neighbours use the QUAREVIA-prefixed request and result types, not the
	/// QUAREVIA-prefixed ones. An object of the other family does not satisfy these parameters.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(53)]
	[return: MarshalAs(UnmanagedType.Interface)]
	CQGTFlowBars RequestTFlowBars([In][MarshalAs(UnmanagedType.Interface)] CQGTFlowBarsRequest quarevia_tflow_bars_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(54)]
	void RemoveTFlowBars([In][MarshalAs(UnmanagedType.Interface)] CQGTFlowBars quarevia_tflow_bars);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(55)]
	void RemoveAllTFlowBars();

	/// <summary>
	/// These four definition requests take no arguments and return nothing;
	/// RequestQFormulaDefinition, further down, takes a single expression string instead.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(57)]
	void RequestCustomStudyDefinitions();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(58)]
	void RequestTradingSystemDefinitions();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(59)]
	void RequestConditionDefinitions();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(60)]
	void RequestQFormulaDefinitions();

	/// <summary>
	/// CreateCustomStudyRequest takes a name or abbreviation string. The request goes to
	/// RequestCustomStudy, and its QUAREVIACustomStudy result is what RemoveCustomStudy accepts;
	/// AllCustomStudies near the end has the matching collection type.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(61)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIACustomStudyRequest CreateCustomStudyRequest([In][MarshalAs(UnmanagedType.BStr)] string name_or_abbr);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(62)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIACustomStudy RequestCustomStudy([In][MarshalAs(UnmanagedType.Interface)] QUAREVIACustomStudyRequest quarevia_custom_study_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(63)]
	void RemoveCustomStudy([In][MarshalAs(UnmanagedType.Interface)] QUAREVIACustomStudy quarevia_custom_study);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(64)]
	void RemoveAllCustomStudies();

	/// <summary>
	/// Conditions take a condition name rather than a name-or-abbreviation string; otherwise the
	/// cycle matches custom studies, and AllConditions is the matching collection property.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(66)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAConditionRequest CreateConditionRequest([In][MarshalAs(UnmanagedType.BStr)] string condition_name);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(67)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIACondition RequestCondition([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAConditionRequest quarevia_condition_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(68)]
	void RemoveCondition([In][MarshalAs(UnmanagedType.Interface)] QUAREVIACondition quarevia_condition);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(69)]
	void RemoveAllConditions();

	/// <summary>
	/// Trading systems accept a name or abbreviation, like custom studies, and AllTradingSystems is
	/// their collection property.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(71)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIATradingSystemRequest CreateTradingSystemRequest([In][MarshalAs(UnmanagedType.BStr)] string name_or_abbr);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(72)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIATradingSystem RequestTradingSystem([In][MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystemRequest quarevia_trading_system_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(73)]
	void RemoveTradingSystem([In][MarshalAs(UnmanagedType.Interface)] QUAREVIATradingSystem quarevia_trading_system);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(74)]
	void RemoveAllTradingSystems();

	/// <summary>
	/// Unlike the study, condition and trading system Create methods, CreateExpressionRequest takes
	/// no argument, so nothing describing the expression is supplied when the request is created.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(76)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAExpressionRequest CreateExpressionRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(77)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAExpression RequestExpression([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAExpressionRequest quarevia_expression_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(78)]
	void RemoveExpression([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAExpression quarevia_expression);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(79)]
	void RemoveAllExpressions();

	/// <summary>
	/// GWLogon takes a user name and password, both marshalled as BSTRs, while GWLogoff takes
	/// nothing.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(81)]
	void GWLogon([In][MarshalAs(UnmanagedType.BStr)] string username_, [In][MarshalAs(UnmanagedType.BStr)] string password_);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(82)]
	void GWLogoff();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(83)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrder CreateOrderByInstrumentName([In] eOrderType order_type, [In][MarshalAs(UnmanagedType.BStr)] string instrument_name, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account, [In] int order_quantity, [In] eOrderSide order_side = eOrderSide.osdUndefined, [In] double limit_price = 0.0, [In] double stop_price = 0.0, [In][MarshalAs(UnmanagedType.BStr)] string ue_name_part = "");

	/// <summary>
	/// CreateAlgorithmicOrderDefinitions supplies the definitions_ object that
	/// RegisterAlgorithmicOrder requires. Registration is keyed by the guid_ string, and
	/// UnregisterAlgorithmicOrder takes only that string, so the same value must be kept to undo a
	/// registration. icon_index defaults to 0.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(84)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAAlgorithmicOrderDefinitions CreateAlgorithmicOrderDefinitions();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(85)]
	void RegisterAlgorithmicOrder([In][MarshalAs(UnmanagedType.BStr)] string guid_, [In][MarshalAs(UnmanagedType.BStr)] string name_, [In][MarshalAs(UnmanagedType.BStr)] string abbrv_, [In][MarshalAs(UnmanagedType.BStr)] string description_, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAlgorithmicOrderDefinitions definitions_, [In] int icon_index = 0);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(86)]
	void UnregisterAlgorithmicOrder([In][MarshalAs(UnmanagedType.BStr)] string guid_);

	/// <summary>
	/// The instruments group request goes to RequestInstrumentsGroup together with a required
	/// trace_group_changes flag. That call returns nothing, so the QUAREVIAInstrumentsGroup that
	/// RemoveInstrumentsGroup takes is not obtained from it. Groups have no RemoveAll method.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(88)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAInstrumentsGroupRequest CreateInstrumentsGroupRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(89)]
	void RequestInstrumentsGroup([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrumentsGroupRequest group_request, [In] bool trace_group_changes);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(90)]
	void RemoveInstrumentsGroup([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrumentsGroup instruments_group);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(92)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIABarsTimestamps RequestBarsTimestamps([In][MarshalAs(UnmanagedType.Interface)] QUAREVIATimedBarsRequest quarevia_timestamps_request);

	/// <summary>
	/// The returned QUAREVIAAccounts is the type CreateStrategyOrder and
	/// CreateStrategyOrderByExpression take alongside a single QUAREVIAAccount.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(93)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAAccounts CreateAccountsCollection();

	/// <summary>
	/// DefineStrategy takes a request string and returns the QUAREVIAStrategyDefinition that
	/// CreateExecutionPattern and CreateStrategyOrder take; DefineStrategyEx returns the same type
	/// from an expression string plus an account.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(94)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAStrategyDefinition DefineStrategy([In][MarshalAs(UnmanagedType.BStr)] string request_string_);

	/// <summary>
	/// Both arguments are optional: the definition defaults to null and the order type to
	/// otUndefined.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(96)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAExecutionPattern CreateExecutionPattern([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAStrategyDefinition quarevia_definition = null, [In] eOrderType order_type = eOrderType.otUndefined);

	/// <summary>
	/// Here the limit and stop prices default to -2147483647.0, not the 0.0 CreateOrder uses, so
	/// omitting a price sends a different value to the COM side in the two families.
	/// CreateStrategyOrderByExpression uses the same -2147483647.0 defaults.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(97)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrder CreateStrategyOrder([In] eOrderType order_type, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAStrategyDefinition quarevia_definition, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccounts quarevia_accounts, [In] int order_quantity, [In] eOrderSide order_side = eOrderSide.osdUndefined, [In] double limit_price = -2147483647.0, [In] double stop_price = -2147483647.0, [In][MarshalAs(UnmanagedType.BStr)] string ue_name_part = "");

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(98)]
	void RequestTradableExchanges([In] int gw_account_id = 0);

	/// <summary>
	/// RequestHistoricalSessions takes the request from CreateHistoricalSessionsRequest and returns
	/// nothing, so this group has no result object and no Remove method.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(99)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAHistoricalSessionsRequest CreateHistoricalSessionsRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(100)]
	void RequestHistoricalSessions([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAHistoricalSessionsRequest quarevia_historical_sessions_request);

	/// <summary>
	/// Both statement queries need an account id and a DateTime, with no defaults, and neither
	/// returns a value.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(101)]
	void QuerySummariesStatement([In] int gw_account_id, [In] DateTime date_);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(102)]
	void QueryPositionsStatement([In] int gw_account_id, [In] DateTime date_);

	/// <summary>
	/// An update type is required, while the existing fill defaults to null. The returned request
	/// goes to RequestManualFillUpdate; RequestManualFills is a separate call keyed by account id
	/// and data level.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(103)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAManualFillRequest CreateManualFillRequest([In] eManualFillUpdateType update_type, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAManualFill manual_fill = null);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(104)]
	void RequestManualFillUpdate([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAManualFillRequest quarevia_manual_fill_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(105)]
	void RequestManualFills([In] int gw_account_id, [In] eManualFillsDataLevel update_level);

	/// <summary>
	/// SubscribeNewInstrument takes the QUAREVIAInstrumentSubscriptionRequest that
	/// CreateInstrumentRequest returns, so the Create call must run first even though it is
	/// declared second.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(107)]
	void SubscribeNewInstrument([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAInstrumentSubscriptionRequest instrument_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(108)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAInstrumentSubscriptionRequest CreateInstrumentRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(109)]
	void GWOTPLogon([In][MarshalAs(UnmanagedType.BStr)] string username_, [In][MarshalAs(UnmanagedType.BStr)] string password_, [In][MarshalAs(UnmanagedType.BStr)] string otpassword_);

	/// <summary>
	/// CreateOrderChain returns the QUAREVIAOrderChain that PlaceCompoundOrder and
	/// ModifyCompoundOrder take. Modification identifies the compound order by both an id string
	/// and a guid string.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(111)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrderChain CreateOrderChain();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(112)]
	void PlaceCompoundOrder([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrderChain order_chain);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(113)]
	void ModifyCompoundOrder([In][MarshalAs(UnmanagedType.BStr)] string compound_order_id, [In][MarshalAs(UnmanagedType.BStr)] string compound_order_guid, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrderChain order_chain);

	/// <summary>
	/// LogOn has the same parameter list as GWLogon under a different DispId; ChangePassword needs
	/// the user name and both the old and new passwords.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(114)]
	void LogOn([In][MarshalAs(UnmanagedType.BStr)] string username_, [In][MarshalAs(UnmanagedType.BStr)] string password_);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(115)]
	void ChangePassword([In][MarshalAs(UnmanagedType.BStr)] string username_, [In][MarshalAs(UnmanagedType.BStr)] string old_password, [In][MarshalAs(UnmanagedType.BStr)] string new_password);

	/// <summary>
	/// ChangeRemoteOpenAPIServer takes a single address string, and TerminateCQGIC's only argument,
	/// start_again, defaults to false.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(116)]
	void ChangeRemoteOpenAPIServer([In][MarshalAs(UnmanagedType.BStr)] string server_address);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(117)]
	void TerminateCQGIC([In] bool start_again = false);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(118)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrder CreateStrategyOrderByExpression([In] eOrderType order_type, [In][MarshalAs(UnmanagedType.BStr)] string expression_string, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccounts quarevia_accounts, [In] int order_quantity, [In] eOrderSide order_side = eOrderSide.osdUndefined, [In] double limit_price = -2147483647.0, [In] double stop_price = -2147483647.0, [In][MarshalAs(UnmanagedType.BStr)] string ue_name_part = "");

	/// <summary>
	/// Advanced studies repeat the custom study cycle with their own types: a definitions request,
	/// a Create method taking a name or abbreviation, then Request, Remove and RemoveAll.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(119)]
	void RequestAdvancedStudyDefinitions();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(120)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAAdvancedStudyRequest CreateAdvancedStudyRequest([In][MarshalAs(UnmanagedType.BStr)] string name_or_abbr);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(121)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAAdvancedStudy RequestAdvancedStudy([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAdvancedStudyRequest quarevia_advanced_study_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(122)]
	void RemoveAdvancedStudy([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAdvancedStudy quarevia_advanced_study);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(123)]
	void RemoveAllAdvancedStudies();

	/// <summary>
	/// Sub-minute bars follow the bar request cycle with their own request and result types.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(125)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIASubMinuteBarsRequest CreateSubMinuteBarsRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(126)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIASubMinuteBars RequestSubMinuteBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIASubMinuteBarsRequest quarevia_subminute_bars_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(127)]
	void RemoveSubMinuteBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIASubMinuteBars quarevia_subminute_bars);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(128)]
	void RemoveAllSubMinuteBars();

	/// <summary>
	/// One QUAREVIAOrderActionRequest feeds both CancelAllOrdersEx and ActivateAllOrdersEx, in
	/// place of the separate optional filter parameters of CancelAllOrders and ActivateAllOrders.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(130)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrderActionRequest CreateOrderActionRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(131)]
	void CancelAllOrdersEx([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrderActionRequest quarevia_order_action_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(132)]
	void ActivateAllOrdersEx([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrderActionRequest quarevia_order_action_request);

	/// <summary>
	/// An account and a symbol string are both required; the returned request is sent with
	/// InvokeStrategyQuoteRequest, which returns nothing.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(133)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAStrategyQuoteRequest CreateStrategyQuoteRequest([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount Account, [In][MarshalAs(UnmanagedType.BStr)] string Symbol);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(134)]
	void InvokeStrategyQuoteRequest([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAStrategyQuoteRequest quarevia_strategy_quote_request);

	/// <summary>
	/// Renko bars follow the Create, Request, Remove, RemoveAll cycle with their own types.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(135)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIARenkoBarsRequest CreateRenkoBarsRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(136)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIARenkoBars RequestRenkoBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIARenkoBarsRequest quarevia_renko_bars_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(137)]
	void RemoveRenkoBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIARenkoBars quarevia_renko_bars);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(138)]
	void RemoveAllRenkoBars();

	/// <summary>
	/// Obsolete140 to Obsolete144 take and return nothing but still occupy DispIds 140 to 144 and
	/// their declared slots. Removing them would move every later member, starting with
	/// CreateRangeBarsRequest, to a different slot.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(140)]
	void Obsolete140();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(141)]
	void Obsolete141();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(142)]
	void Obsolete142();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(143)]
	void Obsolete143();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(144)]
	void Obsolete144();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(145)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIARangeBarsRequest CreateRangeBarsRequest();

	/// <summary>
	/// The compiler checks the parameter type, not the parameter name, so RequestRangeBars accepts
	/// only a QUAREVIARangeBarsRequest and RemoveRangeBars only a QUAREVIARangeBars.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(146)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIARangeBars RequestRangeBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIARangeBarsRequest quarevia_renko_bars_request);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(147)]
	void RemoveRangeBars([In][MarshalAs(UnmanagedType.Interface)] QUAREVIARangeBars quarevia_renko_bars);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(148)]
	void RemoveAllRangeBars();

	/// <summary>
	/// RequestOrders returns the same QUAREVIAOrdersQuery type as QueryOrders, so code reading that
	/// result can serve both paths.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(150)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrdersRequest CreateOrdersRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(151)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrdersQuery RequestOrders([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrdersRequest orders_request);

	/// <summary>
	/// The GW connection request uses CQG-prefixed types, like the TFlow group, and
	/// RequestGWConnection returns nothing.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(152)]
	[return: MarshalAs(UnmanagedType.Interface)]
	CQGGWConnectionRequest CreateGWConnectionRequest();

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(153)]
	void RequestGWConnection([In][MarshalAs(UnmanagedType.Interface)] CQGGWConnectionRequest quarevia_gw_connection_request);

	/// <summary>
	/// CreateOrderConstructor and CreateStrategyOrderConstructor take the same order type and side
	/// and return the same QUAREVIAOrderConstructor type. Only the method chosen separates the two,
	/// not the result type.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(154)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrderConstructor CreateOrderConstructor([In] eOrderType order_type, [In] eOrderSide OrderSide);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(155)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAOrderConstructor CreateStrategyOrderConstructor([In] eOrderType order_type, [In] eOrderSide OrderSide);

	/// <summary>
	/// The existing QUAREVIAOrder must be created before it can be passed here, and the stop-loss
	/// order type defaults to otStop.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(156)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIABracketOrder CreateBracketOrder([In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrder quarevia_order, [In] eOrderType stoploss_order_type = eOrderType.otStop);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(157)]
	[return: MarshalAs(UnmanagedType.Interface)]
	QUAREVIAStrategyDefinition DefineStrategyEx([In][MarshalAs(UnmanagedType.BStr)] string expression_string, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAAccount quarevia_account);

	/// <summary>
	/// CreateQFormula's number defaults to -1. DeleteQFormula takes one string that may hold either
	/// the name or the number, so a number is passed in its text form.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(158)]
	void RequestQFormulaDefinition([In][MarshalAs(UnmanagedType.BStr)] string qformula_expression);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(159)]
	void CreateQFormula([In][MarshalAs(UnmanagedType.BStr)] string qformula_name, [In][MarshalAs(UnmanagedType.BStr)] string qformula_expression, [In] int qformula_number = -1);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(160)]
	void DeleteQFormula([In][MarshalAs(UnmanagedType.BStr)] string qformula_name_or_number);

	/// <summary>
	/// PlaceCompoundOrderEx puts the compound order type before the chain. ModifyCompoundOrderEx
	/// puts it between the id and the chain and drops the guid string that ModifyCompoundOrder
	/// requires.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(161)]
	void PlaceCompoundOrderEx([In] ECompoundOrderType compound_order_type, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrderChain order_chain);

	[MethodImpl(MethodImplOptions.InternalCall)]
	[DispId(162)]
	void ModifyCompoundOrderEx([In][MarshalAs(UnmanagedType.BStr)] string compound_order_id, [In] ECompoundOrderType compound_order_type, [In][MarshalAs(UnmanagedType.Interface)] QUAREVIAOrderChain order_chain);

	/// <summary>
	/// The properties carry no DispId or MethodImpl attributes and follow every method, so their
	/// accessors take the slots after ModifyCompoundOrderEx. Adding a method below them, or
	/// reordering them, would move those slots.
	/// </summary>
	CQGAPIConfig APIConfiguration { get; }

	QUAREVIAEnvironment Environment { get; }

	bool IsStarted { get; }

	/// <summary>
	/// Apart from Configuration, which uses the explicit get_ and set_ methods at the top, this is
	/// the only property with a setter.
	/// </summary>
	eAccountSubscriptionLevel AccountSubscriptionLevel { get; set; }

	/// <summary>
	/// Accounts, Instruments and the All collections are read-only properties, so callers can read
	/// these collections but not replace them.
	/// </summary>
	QUAREVIAAccounts Accounts { get; }

	QUAREVIAInstruments Instruments { get; }

	QUAREVIATicksCollection AllTicks { get; }

	/// <summary>
	/// OTPRequired is a read-only bool; GWOTPLogon is the logon method that takes the extra
	/// otpassword_ string.
	/// </summary>
	bool OTPRequired { get; }

	QUAREVIATradingSystems AllTradingSystems { get; }

	QUAREVIACustomStudies AllCustomStudies { get; }

	QUAREVIAConditions AllConditions { get; }
}
