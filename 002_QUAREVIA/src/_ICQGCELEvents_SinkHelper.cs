#pragma warning disable 1591

namespace QUAREVIA
{
    /// <summary>
    /// TypeLibTypeFlags.FHidden marks the class as hidden when it is described in a COM type
    /// library, so type browsers do not list it; it still implements the interface as usual.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _ICQGCELEvents_SinkHelper : _ICQGCELEvents
    {
        
        /// <summary>
        /// Each public delegate field below is the single target of the interface method with the
        /// same stem; this one serves ManualFillUpdateResolved. Because the fields are public,
        /// outside code assigns, combines or clears them directly, and a null field makes the
        /// matching method a no-op.
        /// </summary>
        public _ICQGCELEvents_ManualFillUpdateResolvedEventHandler m_ManualFillUpdateResolvedDelegate;
        
        public _ICQGCELEvents_ManualFillsResolvedEventHandler m_ManualFillsResolvedDelegate;
        
        public _ICQGCELEvents_ManualFillChangedEventHandler m_ManualFillChangedDelegate;
        
        /// <summary>
        /// Authentication and password callbacks share parameter types but have separate fields, so
        /// a handler set on one never receives the other event.
        /// </summary>
        public _ICQGCELEvents_AuthenticationStatusChangedEventHandler m_AuthenticationStatusChangedDelegate;
        
        public _ICQGCELEvents_PasswordChangedEventHandler m_PasswordChangedDelegate;
        
        /// <summary>
        /// The advanced study fields form a family of Resolved, Added, Updated, Inserted and
        /// Removed targets; the sub-minute, Renko and range bar fields that follow repeat this
        /// layout.
        /// </summary>
        public _ICQGCELEvents_AdvancedStudyDefinitionsResolvedEventHandler m_AdvancedStudyDefinitionsResolvedDelegate;
        
        public _ICQGCELEvents_AdvancedStudyResolvedEventHandler m_AdvancedStudyResolvedDelegate;
        
        public _ICQGCELEvents_AdvancedStudyAddedEventHandler m_AdvancedStudyAddedDelegate;
        
        public _ICQGCELEvents_AdvancedStudyUpdatedEventHandler m_AdvancedStudyUpdatedDelegate;
        
        public _ICQGCELEvents_AdvancedStudyInsertedEventHandler m_AdvancedStudyInsertedDelegate;
        
        public _ICQGCELEvents_AdvancedStudyRemovedEventHandler m_AdvancedStudyRemovedDelegate;
        
        public _ICQGCELEvents_SubMinuteBarsResolvedEventHandler m_SubMinuteBarsResolvedDelegate;
        
        public _ICQGCELEvents_SubMinuteBarsAddedEventHandler m_SubMinuteBarsAddedDelegate;
        
        public _ICQGCELEvents_SubMinuteBarsUpdatedEventHandler m_SubMinuteBarsUpdatedDelegate;
        
        public _ICQGCELEvents_SubMinuteBarsInsertedEventHandler m_SubMinuteBarsInsertedDelegate;
        
        public _ICQGCELEvents_SubMinuteBarsRemovedEventHandler m_SubMinuteBarsRemovedDelegate;
        
        public _ICQGCELEvents_InstrumentResolvedEventHandler m_InstrumentResolvedDelegate;
        
        public _ICQGCELEvents_StrategyQuoteRequestResolvedEventHandler m_StrategyQuoteRequestResolvedDelegate;
        
        /// <summary>
        /// Targets for the parameterless Obsolete104 to Obsolete108 callbacks, one field per
        /// method, so each can be set or left null on its own.
        /// </summary>
        public _ICQGCELEvents_Obsolete104EventHandler m_Obsolete104Delegate;
        
        public _ICQGCELEvents_Obsolete105EventHandler m_Obsolete105Delegate;
        
        public _ICQGCELEvents_Obsolete106EventHandler m_Obsolete106Delegate;
        
        public _ICQGCELEvents_Obsolete107EventHandler m_Obsolete107Delegate;
        
        public _ICQGCELEvents_Obsolete108EventHandler m_Obsolete108Delegate;
        
        public _ICQGCELEvents_RenkoBarsResolvedEventHandler m_RenkoBarsResolvedDelegate;
        
        public _ICQGCELEvents_RenkoBarsAddedEventHandler m_RenkoBarsAddedDelegate;
        
        public _ICQGCELEvents_RenkoBarsUpdatedEventHandler m_RenkoBarsUpdatedDelegate;
        
        public _ICQGCELEvents_RenkoBarsInsertedEventHandler m_RenkoBarsInsertedDelegate;
        
        public _ICQGCELEvents_RenkoBarsRemovedEventHandler m_RenkoBarsRemovedDelegate;
        
        public _ICQGCELEvents_RangeBarsResolvedEventHandler m_RangeBarsResolvedDelegate;
        
        public _ICQGCELEvents_RangeBarsAddedEventHandler m_RangeBarsAddedDelegate;
        
        public _ICQGCELEvents_RangeBarsUpdatedEventHandler m_RangeBarsUpdatedDelegate;
        
        public _ICQGCELEvents_RangeBarsInsertedEventHandler m_RangeBarsInsertedDelegate;
        
        public _ICQGCELEvents_RangeBarsRemovedEventHandler m_RangeBarsRemovedDelegate;
        
        /// <summary>
        /// Only the ticks Removed target sits here; the ticks Resolved and Added targets are
        /// declared further down.
        /// </summary>
        public _ICQGCELEvents_TicksRemovedEventHandler m_TicksRemovedDelegate;
        
        /// <summary>
        /// Four formula-related targets; the plain and Ex definition callbacks have separate fields
        /// even though both deliver a definition.
        /// </summary>
        public _ICQGCELEvents_QFormulaDefinitionResolvedEventHandler m_QFormulaDefinitionResolvedDelegate;
        
        public _ICQGCELEvents_QFormulaCreatedEventHandler m_QFormulaCreatedDelegate;
        
        public _ICQGCELEvents_QFormulaDeletedEventHandler m_QFormulaDeletedDelegate;
        
        public _ICQGCELEvents_QFormulaDefinitionResolvedExEventHandler m_QFormulaDefinitionResolvedExDelegate;
        
        public _ICQGCELEvents_LineTimeChangedEventHandler m_LineTimeChangedDelegate;
        
        /// <summary>
        /// The two connection status fields take the same enum type but are independent, so setting
        /// one handler does not cover the other callback.
        /// </summary>
        public _ICQGCELEvents_GWConnectionStatusChangedEventHandler m_GWConnectionStatusChangedDelegate;
        
        public _ICQGCELEvents_DataConnectionStatusChangedEventHandler m_DataConnectionStatusChangedDelegate;
        
        public _ICQGCELEvents_InstrumentSubscribedEventHandler m_InstrumentSubscribedDelegate;
        
        public _ICQGCELEvents_InstrumentChangedEventHandler m_InstrumentChangedDelegate;
        
        public _ICQGCELEvents_InstrumentDOMChangedEventHandler m_InstrumentDOMChangedDelegate;
        
        public _ICQGCELEvents_AccountChangedEventHandler m_AccountChangedDelegate;
        
        /// <summary>
        /// Target for IsReady, the one callback whose delegate writes a value back to the caller
        /// through an out parameter.
        /// </summary>
        public _ICQGCELEvents_IsReadyEventHandler m_IsReadyDelegate;
        
        public _ICQGCELEvents_OnIdleEventHandler m_OnIdleDelegate;
        
        public _ICQGCELEvents_DataErrorEventHandler m_DataErrorDelegate;
        
        public _ICQGCELEvents_CELStartedEventHandler m_CELStartedDelegate;
        
        public _ICQGCELEvents_IncorrectSymbolEventHandler m_IncorrectSymbolDelegate;
        
        public _ICQGCELEvents_CommodityInstrumentsResolvedEventHandler m_CommodityInstrumentsResolvedDelegate;
        
        public _ICQGCELEvents_GWEnvironmentChangedEventHandler m_GWEnvironmentChangedDelegate;
        
        public _ICQGCELEvents_CurrencyRatesChangedEventHandler m_CurrencyRatesChangedDelegate;
        
        public _ICQGCELEvents_OnQueryProgressEventHandler m_OnQueryProgressDelegate;
        
        /// <summary>
        /// Target for OrderChanged, which carries the widest argument list in this class.
        /// </summary>
        public _ICQGCELEvents_OrderChangedEventHandler m_OrderChangedDelegate;
        
        public _ICQGCELEvents_DataSourcesResolvedEventHandler m_DataSourcesResolvedDelegate;
        
        public _ICQGCELEvents_DataSourceSymbolsResolvedEventHandler m_DataSourceSymbolsResolvedDelegate;
        
        public _ICQGCELEvents_CustomSessionsResolvedEventHandler m_CustomSessionsResolvedDelegate;
        
        public _ICQGCELEvents_TradableCommoditiesResolvedEventHandler m_TradableCommoditiesResolvedDelegate;
        
        /// <summary>
        /// Ticks Resolved and Added targets; TicksAdded's delegate also receives an int, unlike
        /// every other Added target here.
        /// </summary>
        public _ICQGCELEvents_TicksResolvedEventHandler m_TicksResolvedDelegate;
        
        public _ICQGCELEvents_TicksAddedEventHandler m_TicksAddedDelegate;
        
        /// <summary>
        /// Timed, constant volume, point-and-figure, yields and TFlow bars each get Resolved, Added
        /// and Updated targets here, with their Inserted and Removed targets declared later.
        /// </summary>
        public _ICQGCELEvents_TimedBarsResolvedEventHandler m_TimedBarsResolvedDelegate;
        
        public _ICQGCELEvents_TimedBarsAddedEventHandler m_TimedBarsAddedDelegate;
        
        public _ICQGCELEvents_TimedBarsUpdatedEventHandler m_TimedBarsUpdatedDelegate;
        
        public _ICQGCELEvents_ConstantVolumeBarsResolvedEventHandler m_ConstantVolumeBarsResolvedDelegate;
        
        public _ICQGCELEvents_ConstantVolumeBarsAddedEventHandler m_ConstantVolumeBarsAddedDelegate;
        
        public _ICQGCELEvents_ConstantVolumeBarsUpdatedEventHandler m_ConstantVolumeBarsUpdatedDelegate;
        
        public _ICQGCELEvents_PointAndFigureBarsResolvedEventHandler m_PointAndFigureBarsResolvedDelegate;
        
        public _ICQGCELEvents_PointAndFigureBarsAddedEventHandler m_PointAndFigureBarsAddedDelegate;
        
        public _ICQGCELEvents_PointAndFigureBarsUpdatedEventHandler m_PointAndFigureBarsUpdatedDelegate;
        
        public _ICQGCELEvents_YieldsResolvedEventHandler m_YieldsResolvedDelegate;
        
        public _ICQGCELEvents_YieldsAddedEventHandler m_YieldsAddedDelegate;
        
        public _ICQGCELEvents_YieldsUpdatedEventHandler m_YieldsUpdatedDelegate;
        
        public _ICQGCELEvents_TFlowBarsResolvedEventHandler m_TFlowBarsResolvedDelegate;
        
        public _ICQGCELEvents_TFlowBarsAddedEventHandler m_TFlowBarsAddedDelegate;
        
        public _ICQGCELEvents_TFlowBarsUpdatedEventHandler m_TFlowBarsUpdatedDelegate;
        
        /// <summary>
        /// Definition-collection targets for custom studies, trading systems, conditions and
        /// formulas, each paired with an error object in its callback.
        /// </summary>
        public _ICQGCELEvents_CustomStudyDefinitionsResolvedEventHandler m_CustomStudyDefinitionsResolvedDelegate;
        
        public _ICQGCELEvents_TradingSystemDefinitionsResolvedEventHandler m_TradingSystemDefinitionsResolvedDelegate;
        
        public _ICQGCELEvents_ConditionDefinitionsResolvedEventHandler m_ConditionDefinitionsResolvedDelegate;
        
        public _ICQGCELEvents_QFormulaDefinitionsResolvedEventHandler m_QFormulaDefinitionsResolvedDelegate;
        
        public _ICQGCELEvents_CustomStudyResolvedEventHandler m_CustomStudyResolvedDelegate;
        
        public _ICQGCELEvents_CustomStudyAddedEventHandler m_CustomStudyAddedDelegate;
        
        public _ICQGCELEvents_CustomStudyUpdatedEventHandler m_CustomStudyUpdatedDelegate;
        
        public _ICQGCELEvents_ConditionResolvedEventHandler m_ConditionResolvedDelegate;
        
        public _ICQGCELEvents_ConditionAddedEventHandler m_ConditionAddedDelegate;
        
        public _ICQGCELEvents_ConditionUpdatedEventHandler m_ConditionUpdatedDelegate;
        
        public _ICQGCELEvents_TradingSystemResolvedEventHandler m_TradingSystemResolvedDelegate;
        
        public _ICQGCELEvents_TradingSystemAddNotificationEventHandler m_TradingSystemAddNotificationDelegate;
        
        public _ICQGCELEvents_TradingSystemUpdateNotificationEventHandler m_TradingSystemUpdateNotificationDelegate;
        
        public _ICQGCELEvents_ExpressionResolvedEventHandler m_ExpressionResolvedDelegate;
        
        public _ICQGCELEvents_ExpressionAddedEventHandler m_ExpressionAddedDelegate;
        
        public _ICQGCELEvents_ExpressionUpdatedEventHandler m_ExpressionUpdatedDelegate;
        
        public _ICQGCELEvents_AlgorithmicOrderRegistrationCompleteEventHandler m_AlgorithmicOrderRegistrationCompleteDelegate;
        
        public _ICQGCELEvents_AlgorithmicOrderPlacedEventHandler m_AlgorithmicOrderPlacedDelegate;
        
        /// <summary>
        /// Second block of Inserted and Removed targets, completing the families whose Resolved,
        /// Added and Updated fields appear above.
        /// </summary>
        public _ICQGCELEvents_TimedBarsInsertedEventHandler m_TimedBarsInsertedDelegate;
        
        public _ICQGCELEvents_TimedBarsRemovedEventHandler m_TimedBarsRemovedDelegate;
        
        public _ICQGCELEvents_ConstantVolumeBarsInsertedEventHandler m_ConstantVolumeBarsInsertedDelegate;
        
        public _ICQGCELEvents_ConstantVolumeBarsRemovedEventHandler m_ConstantVolumeBarsRemovedDelegate;
        
        public _ICQGCELEvents_PointAndFigureBarsInsertedEventHandler m_PointAndFigureBarsInsertedDelegate;
        
        public _ICQGCELEvents_PointAndFigureBarsRemovedEventHandler m_PointAndFigureBarsRemovedDelegate;
        
        public _ICQGCELEvents_YieldsInsertedEventHandler m_YieldsInsertedDelegate;
        
        public _ICQGCELEvents_YieldsRemovedEventHandler m_YieldsRemovedDelegate;
        
        public _ICQGCELEvents_TFlowBarsInsertedEventHandler m_TFlowBarsInsertedDelegate;
        
        public _ICQGCELEvents_TFlowBarsRemovedEventHandler m_TFlowBarsRemovedDelegate;
        
        public _ICQGCELEvents_ExpressionInsertedEventHandler m_ExpressionInsertedDelegate;
        
        public _ICQGCELEvents_ExpressionRemovedEventHandler m_ExpressionRemovedDelegate;
        
        public _ICQGCELEvents_ConditionInsertedEventHandler m_ConditionInsertedDelegate;
        
        public _ICQGCELEvents_ConditionRemovedEventHandler m_ConditionRemovedDelegate;
        
        public _ICQGCELEvents_CustomStudyInsertedEventHandler m_CustomStudyInsertedDelegate;
        
        public _ICQGCELEvents_CustomStudyRemovedEventHandler m_CustomStudyRemovedDelegate;
        
        /// <summary>
        /// Remaining single-purpose targets for status, cancellation, group, timestamp, strategy,
        /// trading-system notification, exchange, session and statement callbacks.
        /// </summary>
        public _ICQGCELEvents_ICConnectionStatusChangedEventHandler m_ICConnectionStatusChangedDelegate;
        
        public _ICQGCELEvents_AllOrdersCanceledEventHandler m_AllOrdersCanceledDelegate;
        
        public _ICQGCELEvents_InstrumentsGroupResolvedEventHandler m_InstrumentsGroupResolvedDelegate;
        
        public _ICQGCELEvents_InstrumentsGroupChangedEventHandler m_InstrumentsGroupChangedDelegate;
        
        public _ICQGCELEvents_BarsTimestampsResolvedEventHandler m_BarsTimestampsResolvedDelegate;
        
        public _ICQGCELEvents_StrategyDefinitionProgressEventHandler m_StrategyDefinitionProgressDelegate;
        
        public _ICQGCELEvents_TradingSystemInsertNotificationEventHandler m_TradingSystemInsertNotificationDelegate;
        
        public _ICQGCELEvents_TradingSystemRemoveNotificationEventHandler m_TradingSystemRemoveNotificationDelegate;
        
        public _ICQGCELEvents_TradingSystemTradeRelationAddNotificationEventHandler m_TradingSystemTradeRelationAddNotificationDelegate;
        
        public _ICQGCELEvents_TradableExchangesResolvedEventHandler m_TradableExchangesResolvedDelegate;
        
        public _ICQGCELEvents_HistoricalSessionsResolvedEventHandler m_HistoricalSessionsResolvedDelegate;
        
        public _ICQGCELEvents_SummariesStatementResolvedEventHandler m_SummariesStatementResolvedDelegate;
        
        public _ICQGCELEvents_PositionsStatementResolvedEventHandler m_PositionsStatementResolvedDelegate;

        /// <summary>
        /// Plain public int next to the delegates; no callback reads it, so its value has no
        /// bearing on dispatch.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Forwards the request and error objects in the order received; when no delegate is set
        /// the notification is discarded and nothing is kept for later delivery.
        /// </summary>
        public void ManualFillUpdateResolved(QUAREVIAManualFillRequest a, QUAREVIAError b)
        {
            // The null test is the only guard in each forwarding method; invoking a null delegate
            // would throw NullReferenceException, so an unset handler has to fall through to the
            // end instead.
            if ((m_ManualFillUpdateResolvedDelegate != null))
            {
                // A multicast delegate runs each attached handler in order; if one throws, the
                // exception leaves this method and later handlers in the list do not run.
                m_ManualFillUpdateResolvedDelegate(a, b);
                // Nothing follows the if block, so returning here ends the method just as falling
                // through would; the same shape repeats in every callback below.
                return;
            }
        }
        
        /// <summary>
        /// Passes the fills collection and error object on unchanged; neither is checked for null,
        /// so a null error reaches the handler as null.
        /// </summary>
        public void ManualFillsResolved(QUAREVIAManualFills a, QUAREVIAError b)
        {
            if ((m_ManualFillsResolvedDelegate != null))
            {
                m_ManualFillsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Relays one fill with its update-type enum value; the enum goes through as is, including
        /// values outside its declared members.
        /// </summary>
        public void ManualFillChanged(QUAREVIAManualFill a, eManualFillUpdateType b)
        {
            if ((m_ManualFillChangedDelegate != null))
            {
                m_ManualFillChangedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Hands the session status and error to the authentication handler only.
        /// </summary>
        public void AuthenticationStatusChanged(eSessionStatus a, QUAREVIAError b)
        {
            if ((m_AuthenticationStatusChangedDelegate != null))
            {
                m_AuthenticationStatusChangedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Same parameters as AuthenticationStatusChanged, but only m_PasswordChangedDelegate is
        /// consulted here.
        /// </summary>
        public void PasswordChanged(eSessionStatus a, QUAREVIAError b)
        {
            if ((m_PasswordChangedDelegate != null))
            {
                m_PasswordChangedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the definitions collection and error; like every Resolved callback in this
        /// class it pairs a result object with an error object and leaves their meaning to the
        /// handler.
        /// </summary>
        public void AdvancedStudyDefinitionsResolved(QUAREVIAAdvancedStudyDefinitions a, QUAREVIAError b)
        {
            if ((m_AdvancedStudyDefinitionsResolvedDelegate != null))
            {
                m_AdvancedStudyDefinitionsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Delivers one advanced study and its error object to the resolved handler.
        /// </summary>
        public void AdvancedStudyResolved(QUAREVIAAdvancedStudy a, QUAREVIAError b)
        {
            if ((m_AdvancedStudyResolvedDelegate != null))
            {
                m_AdvancedStudyResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Takes only the study object, with no error or number, and forwards it as the single
        /// argument.
        /// </summary>
        public void AdvancedStudyAdded(QUAREVIAAdvancedStudy a)
        {
            if ((m_AdvancedStudyAddedDelegate != null))
            {
                m_AdvancedStudyAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the study and an int with no range check: AdvancedStudyUpdated(s, 3) calls the
        /// handler with (s, 3), and -1 would pass through the same way.
        /// </summary>
        public void AdvancedStudyUpdated(QUAREVIAAdvancedStudy a, int b)
        {
            if ((m_AdvancedStudyUpdatedDelegate != null))
            {
                m_AdvancedStudyUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Same two-argument shape as the Updated callback, routed to the Inserted field; a handler
        /// attached only to Updated never sees these calls.
        /// </summary>
        public void AdvancedStudyInserted(QUAREVIAAdvancedStudy a, int b)
        {
            if ((m_AdvancedStudyInsertedDelegate != null))
            {
                m_AdvancedStudyInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Removal callback of the study family; the int is passed unchanged and a null study is
        /// not rejected.
        /// </summary>
        public void AdvancedStudyRemoved(QUAREVIAAdvancedStudy a, int b)
        {
            if ((m_AdvancedStudyRemovedDelegate != null))
            {
                m_AdvancedStudyRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Opens the sub-minute bars family: Resolved carries an error, Added only the bars, and
        /// Updated, Inserted and Removed each add an int.
        /// </summary>
        public void SubMinuteBarsResolved(QUAREVIASubMinuteBars a, QUAREVIAError b)
        {
            if ((m_SubMinuteBarsResolvedDelegate != null))
            {
                m_SubMinuteBarsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Single-argument form; nothing is passed beyond the bars object.
        /// </summary>
        public void SubMinuteBarsAdded(QUAREVIASubMinuteBars a)
        {
            if ((m_SubMinuteBarsAddedDelegate != null))
            {
                m_SubMinuteBarsAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Forwards bars and int: SubMinuteBarsUpdated(bars, 0) gives the handler (bars, 0), and
        /// with no handler the call returns with no effect.
        /// </summary>
        public void SubMinuteBarsUpdated(QUAREVIASubMinuteBars a, int b)
        {
            if ((m_SubMinuteBarsUpdatedDelegate != null))
            {
                m_SubMinuteBarsUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Inserted form of the sub-minute bars callback; argument order is kept.
        /// </summary>
        public void SubMinuteBarsInserted(QUAREVIASubMinuteBars a, int b)
        {
            if ((m_SubMinuteBarsInsertedDelegate != null))
            {
                m_SubMinuteBarsInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Removed form; like its siblings it returns void, so the handler cannot report anything
        /// back through a return value.
        /// </summary>
        public void SubMinuteBarsRemoved(QUAREVIASubMinuteBars a, int b)
        {
            if ((m_SubMinuteBarsRemovedDelegate != null))
            {
                m_SubMinuteBarsRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Three arguments, a string first, then the instrument and the error; the string is
        /// forwarded as given, null or empty included.
        /// </summary>
        public void InstrumentResolved(string a, QUAREVIAInstrument b, QUAREVIAError c)
        {
            if ((m_InstrumentResolvedDelegate != null))
            {
                m_InstrumentResolvedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Carries a bool between the request and the error; both true and false reach the handler
        /// untouched.
        /// </summary>
        public void StrategyQuoteRequestResolved(QUAREVIAStrategyQuoteRequest a, bool b, QUAREVIAError c)
        {
            if ((m_StrategyQuoteRequestResolvedDelegate != null))
            {
                m_StrategyQuoteRequestResolvedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Each parameterless ObsoleteNNN callback checks only its own field, so calling one never
        /// triggers another.
        /// </summary>
        public void Obsolete104()
        {
            if ((m_Obsolete104Delegate != null))
            {
                m_Obsolete104Delegate();
                return;
            }
        }
        
        /// <summary>
        /// Same parameterless shape as Obsolete104, bound to m_Obsolete105Delegate.
        /// </summary>
        public void Obsolete105()
        {
            if ((m_Obsolete105Delegate != null))
            {
                m_Obsolete105Delegate();
                return;
            }
        }
        
        /// <summary>
        /// Bound to m_Obsolete106Delegate; with that field null the call has no effect.
        /// </summary>
        public void Obsolete106()
        {
            if ((m_Obsolete106Delegate != null))
            {
                m_Obsolete106Delegate();
                return;
            }
        }
        
        /// <summary>
        /// Bound to m_Obsolete107Delegate alone.
        /// </summary>
        public void Obsolete107()
        {
            if ((m_Obsolete107Delegate != null))
            {
                m_Obsolete107Delegate();
                return;
            }
        }
        
        /// <summary>
        /// Last of the parameterless Obsolete group, forwarding to m_Obsolete108Delegate.
        /// </summary>
        public void Obsolete108()
        {
            if ((m_Obsolete108Delegate != null))
            {
                m_Obsolete108Delegate();
                return;
            }
        }
        
        /// <summary>
        /// Renko bars use the same five-callback layout as the sub-minute bars; this Resolved form
        /// carries the error object.
        /// </summary>
        public void RenkoBarsResolved(QUAREVIARenkoBars a, QUAREVIAError b)
        {
            if ((m_RenkoBarsResolvedDelegate != null))
            {
                m_RenkoBarsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form, with the Renko bars object as its only argument.
        /// </summary>
        public void RenkoBarsAdded(QUAREVIARenkoBars a)
        {
            if ((m_RenkoBarsAddedDelegate != null))
            {
                m_RenkoBarsAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form; the int reaches the handler exactly as received.
        /// </summary>
        public void RenkoBarsUpdated(QUAREVIARenkoBars a, int b)
        {
            if ((m_RenkoBarsUpdatedDelegate != null))
            {
                m_RenkoBarsUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Inserted form of the Renko bars callback, bound to its own field.
        /// </summary>
        public void RenkoBarsInserted(QUAREVIARenkoBars a, int b)
        {
            if ((m_RenkoBarsInsertedDelegate != null))
            {
                m_RenkoBarsInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Removed form, closing the Renko bars family.
        /// </summary>
        public void RenkoBarsRemoved(QUAREVIARenkoBars a, int b)
        {
            if ((m_RenkoBarsRemovedDelegate != null))
            {
                m_RenkoBarsRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Range bars follow the Renko layout; this Resolved form pairs the bars with an error.
        /// </summary>
        public void RangeBarsResolved(QUAREVIARangeBars a, QUAREVIAError b)
        {
            if ((m_RangeBarsResolvedDelegate != null))
            {
                m_RangeBarsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with just the range bars object.
        /// </summary>
        public void RangeBarsAdded(QUAREVIARangeBars a)
        {
            if ((m_RangeBarsAddedDelegate != null))
            {
                m_RangeBarsAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form; bars and int keep their order.
        /// </summary>
        public void RangeBarsUpdated(QUAREVIARangeBars a, int b)
        {
            if ((m_RangeBarsUpdatedDelegate != null))
            {
                m_RangeBarsUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Inserted form of the range bars callback.
        /// </summary>
        public void RangeBarsInserted(QUAREVIARangeBars a, int b)
        {
            if ((m_RangeBarsInsertedDelegate != null))
            {
                m_RangeBarsInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Removed form, closing the range bars family.
        /// </summary>
        public void RangeBarsRemoved(QUAREVIARangeBars a, int b)
        {
            if ((m_RangeBarsRemovedDelegate != null))
            {
                m_RangeBarsRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Ticks have Resolved, Added and Removed callbacks but no Updated or Inserted one; this
        /// Removed form forwards the ticks and an int.
        /// </summary>
        public void TicksRemoved(QUAREVIATicks a, int b)
        {
            if ((m_TicksRemovedDelegate != null))
            {
                m_TicksRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Two-argument definition result; QFormulaDefinitionResolvedEx below adds a leading string
        /// and uses a separate field.
        /// </summary>
        public void QFormulaDefinitionResolved(CQGQFormulaDefinition a, QUAREVIAError b)
        {
            if ((m_QFormulaDefinitionResolvedDelegate != null))
            {
                m_QFormulaDefinitionResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the string, definition and error, in that order.
        /// </summary>
        public void QFormulaCreated(string a, CQGQFormulaDefinition b, QUAREVIAError c)
        {
            if ((m_QFormulaCreatedDelegate != null))
            {
                m_QFormulaCreatedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Only a string and an error; no definition object is passed on deletion.
        /// </summary>
        public void QFormulaDeleted(string a, QUAREVIAError b)
        {
            if ((m_QFormulaDeletedDelegate != null))
            {
                m_QFormulaDeletedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Same as QFormulaDefinitionResolved plus a leading string; each variant fires only its
        /// own handler, so code wanting both must set both fields.
        /// </summary>
        public void QFormulaDefinitionResolvedEx(string a, CQGQFormulaDefinition b, QUAREVIAError c)
        {
            if ((m_QFormulaDefinitionResolvedExDelegate != null))
            {
                m_QFormulaDefinitionResolvedExDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Passes the DateTime unchanged, Kind included; no conversion between local time and UTC
        /// happens here.
        /// </summary>
        public void LineTimeChanged(System.DateTime a)
        {
            if ((m_LineTimeChangedDelegate != null))
            {
                m_LineTimeChangedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Takes a single eConnectionStatus; DataConnectionStatusChanged has the same signature but
        /// its own field, so the two can be handled differently.
        /// </summary>
        public void GWConnectionStatusChanged(eConnectionStatus a)
        {
            if ((m_GWConnectionStatusChangedDelegate != null))
            {
                m_GWConnectionStatusChangedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Counterpart to GWConnectionStatusChanged that consults only
        /// m_DataConnectionStatusChangedDelegate.
        /// </summary>
        public void DataConnectionStatusChanged(eConnectionStatus a)
        {
            if ((m_DataConnectionStatusChangedDelegate != null))
            {
                m_DataConnectionStatusChangedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// A string and an instrument, with no error object.
        /// </summary>
        public void InstrumentSubscribed(string a, QUAREVIAInstrument b)
        {
            if ((m_InstrumentSubscribedDelegate != null))
            {
                m_InstrumentSubscribedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the instrument, quotes and properties objects together in one call, in that
        /// order.
        /// </summary>
        public void InstrumentChanged(QUAREVIAInstrument a, QUAREVIAQuotes b, QUAREVIAInstrumentProperties c)
        {
            if ((m_InstrumentChangedDelegate != null))
            {
                m_InstrumentChangedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Two arguments of the same DOM quotes type follow the instrument; their order is kept, so
        /// a handler must read them by position as received.
        /// </summary>
        public void InstrumentDOMChanged(QUAREVIAInstrument a, CQGDOMQuotes b, CQGDOMQuotes c)
        {
            if ((m_InstrumentDOMChangedDelegate != null))
            {
                m_InstrumentDOMChangedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Leads with the change-type enum, then account and position; any object argument may
        /// arrive null and is passed on unchecked.
        /// </summary>
        public void AccountChanged(eAccountChangeType a, QUAREVIAAccount b, QUAREVIAPosition c)
        {
            if ((m_AccountChangedDelegate != null))
            {
                m_AccountChangedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// The only method here with a by-reference parameter: the interface declares it ref, while
        /// the delegate takes it as out.
        /// </summary>
        public void IsReady(ref eReadyStatus a)
        {
            if ((m_IsReadyDelegate != null))
            {
                // Passing the ref variable as out means the handler must assign it before
                // returning, and that value replaces the caller's: the caller passes X, the
                // handler sets Y, the caller sees Y. With no handler, a keeps X.
                m_IsReadyDelegate(out a);
                return;
            }
        }
        
        /// <summary>
        /// Parameterless idle callback, forwarded with no arguments.
        /// </summary>
        public void OnIdle()
        {
            if ((m_OnIdleDelegate != null))
            {
                m_OnIdleDelegate();
                return;
            }
        }
        
        /// <summary>
        /// The first argument is typed object, so any value, null included, is passed through
        /// without a cast.
        /// </summary>
        public void DataError(object a, string b)
        {
            if ((m_DataErrorDelegate != null))
            {
                m_DataErrorDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Parameterless start callback routed to its own field.
        /// </summary>
        public void CELStarted()
        {
            if ((m_CELStartedDelegate != null))
            {
                m_CELStartedDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Forwards the symbol string exactly as given.
        /// </summary>
        public void IncorrectSymbol(string a)
        {
            if ((m_IncorrectSymbolDelegate != null))
            {
                m_IncorrectSymbolDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// A string, an instrument-type enum and a collection, forwarded in that order.
        /// </summary>
        public void CommodityInstrumentsResolved(string a, eInstrumentType b, QUAREVIACommodityInstruments c)
        {
            if ((m_CommodityInstrumentsResolvedDelegate != null))
            {
                m_CommodityInstrumentsResolvedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// An enum followed by two ints, passed by position: (code, 1, 2) reaches the handler as
        /// (code, 1, 2).
        /// </summary>
        public void GWEnvironmentChanged(eGWEnvChangeCode a, int b, int c)
        {
            if ((m_GWEnvironmentChangedDelegate != null))
            {
                m_GWEnvironmentChangedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Single rates collection, with no error object.
        /// </summary>
        public void CurrencyRatesChanged(QUAREVIACurrencyRates a)
        {
            if ((m_CurrencyRatesChangedDelegate != null))
            {
                m_CurrencyRatesChangedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Pairs the query object with an error object.
        /// </summary>
        public void OnQueryProgress(QUAREVIAOrdersQuery a, QUAREVIAError b)
        {
            if ((m_OnQueryProgressDelegate != null))
            {
                m_OnQueryProgressDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Five arguments, the most of any callback in this class: change type, order, properties,
        /// fill and error, relayed in exactly that order.
        /// </summary>
        public void OrderChanged(eChangeType a, QUAREVIAOrder b, QUAREVIAOrderProperties c, QUAREVIAFill d, QUAREVIAError e)
        {
            if ((m_OrderChangedDelegate != null))
            {
                m_OrderChangedDelegate(a, b, c, d, e);
                return;
            }
        }
        
        /// <summary>
        /// Data sources collection plus error.
        /// </summary>
        public void DataSourcesResolved(QUAREVIADataSources a, QUAREVIAError b)
        {
            if ((m_DataSourcesResolvedDelegate != null))
            {
                m_DataSourcesResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// A string, the symbols collection and the error, in that order.
        /// </summary>
        public void DataSourceSymbolsResolved(string a, QUAREVIADataSourceSymbols b, QUAREVIAError c)
        {
            if ((m_DataSourceSymbolsResolvedDelegate != null))
            {
                m_DataSourceSymbolsResolvedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Sessions collection plus error; HistoricalSessionsResolved uses the same collection type
        /// but also carries a request.
        /// </summary>
        public void CustomSessionsResolved(QUAREVIASessionsCollection a, QUAREVIAError b)
        {
            if ((m_CustomSessionsResolvedDelegate != null))
            {
                m_CustomSessionsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Leads with an int, then the commodities collection and the error;
        /// TradableExchangesResolved has the same shape.
        /// </summary>
        public void TradableCommoditiesResolved(int a, QUAREVIACommodities b, QUAREVIAError c)
        {
            if ((m_TradableCommoditiesResolvedDelegate != null))
            {
                m_TradableCommoditiesResolvedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Ticks Resolved form, carrying an error object.
        /// </summary>
        public void TicksResolved(QUAREVIATicks a, QUAREVIAError b)
        {
            if ((m_TicksResolvedDelegate != null))
            {
                m_TicksResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Unlike every other Added callback, which passes only the collection, this one also
        /// forwards an int.
        /// </summary>
        public void TicksAdded(QUAREVIATicks a, int b)
        {
            if ((m_TicksAddedDelegate != null))
            {
                m_TicksAddedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Timed bars Resolved, Added and Updated sit here; their Inserted and Removed callbacks
        /// come further down with separate fields.
        /// </summary>
        public void TimedBarsResolved(QUAREVIATimedBars a, QUAREVIAError b)
        {
            if ((m_TimedBarsResolvedDelegate != null))
            {
                m_TimedBarsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with only the timed bars object.
        /// </summary>
        public void TimedBarsAdded(QUAREVIATimedBars a)
        {
            if ((m_TimedBarsAddedDelegate != null))
            {
                m_TimedBarsAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form; bars and int are forwarded unchanged.
        /// </summary>
        public void TimedBarsUpdated(QUAREVIATimedBars a, int b)
        {
            if ((m_TimedBarsUpdatedDelegate != null))
            {
                m_TimedBarsUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Constant volume bars Resolved form, with an error object.
        /// </summary>
        public void ConstantVolumeBarsResolved(QUAREVIAConstantVolumeBars a, QUAREVIAError b)
        {
            if ((m_ConstantVolumeBarsResolvedDelegate != null))
            {
                m_ConstantVolumeBarsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with only the bars object.
        /// </summary>
        public void ConstantVolumeBarsAdded(QUAREVIAConstantVolumeBars a)
        {
            if ((m_ConstantVolumeBarsAddedDelegate != null))
            {
                m_ConstantVolumeBarsAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form with bars and int.
        /// </summary>
        public void ConstantVolumeBarsUpdated(QUAREVIAConstantVolumeBars a, int b)
        {
            if ((m_ConstantVolumeBarsUpdatedDelegate != null))
            {
                m_ConstantVolumeBarsUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Point-and-figure bars Resolved form, with an error object.
        /// </summary>
        public void PointAndFigureBarsResolved(QUAREVIAPointAndFigureBars a, QUAREVIAError b)
        {
            if ((m_PointAndFigureBarsResolvedDelegate != null))
            {
                m_PointAndFigureBarsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with a single argument.
        /// </summary>
        public void PointAndFigureBarsAdded(QUAREVIAPointAndFigureBars a)
        {
            if ((m_PointAndFigureBarsAddedDelegate != null))
            {
                m_PointAndFigureBarsAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form; the int is not range-checked.
        /// </summary>
        public void PointAndFigureBarsUpdated(QUAREVIAPointAndFigureBars a, int b)
        {
            if ((m_PointAndFigureBarsUpdatedDelegate != null))
            {
                m_PointAndFigureBarsUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Yields Resolved form, with an error object.
        /// </summary>
        public void YieldsResolved(QUAREVIAYields a, QUAREVIAError b)
        {
            if ((m_YieldsResolvedDelegate != null))
            {
                m_YieldsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with only the yields object.
        /// </summary>
        public void YieldsAdded(QUAREVIAYields a)
        {
            if ((m_YieldsAddedDelegate != null))
            {
                m_YieldsAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form with yields and int.
        /// </summary>
        public void YieldsUpdated(QUAREVIAYields a, int b)
        {
            if ((m_YieldsUpdatedDelegate != null))
            {
                m_YieldsUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// TFlow bars Resolved form, with an error object.
        /// </summary>
        public void TFlowBarsResolved(CQGTFlowBars a, QUAREVIAError b)
        {
            if ((m_TFlowBarsResolvedDelegate != null))
            {
                m_TFlowBarsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with only the bars object.
        /// </summary>
        public void TFlowBarsAdded(CQGTFlowBars a)
        {
            if ((m_TFlowBarsAddedDelegate != null))
            {
                m_TFlowBarsAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form with bars and int.
        /// </summary>
        public void TFlowBarsUpdated(CQGTFlowBars a, int b)
        {
            if ((m_TFlowBarsUpdatedDelegate != null))
            {
                m_TFlowBarsUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Custom study definitions collection plus error.
        /// </summary>
        public void CustomStudyDefinitionsResolved(QUAREVIACustomStudyDefinitions a, QUAREVIAError b)
        {
            if ((m_CustomStudyDefinitionsResolvedDelegate != null))
            {
                m_CustomStudyDefinitionsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Trading system definitions collection plus error.
        /// </summary>
        public void TradingSystemDefinitionsResolved(QUAREVIATradingSystemDefinitions a, QUAREVIAError b)
        {
            if ((m_TradingSystemDefinitionsResolvedDelegate != null))
            {
                m_TradingSystemDefinitionsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Condition definitions collection plus error.
        /// </summary>
        public void ConditionDefinitionsResolved(QUAREVIAConditionDefinitions a, QUAREVIAError b)
        {
            if ((m_ConditionDefinitionsResolvedDelegate != null))
            {
                m_ConditionDefinitionsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Formula definitions collection plus error; separate from the single-definition formula
        /// callbacks above.
        /// </summary>
        public void QFormulaDefinitionsResolved(CQGQFormulaDefinitions a, QUAREVIAError b)
        {
            if ((m_QFormulaDefinitionsResolvedDelegate != null))
            {
                m_QFormulaDefinitionsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// One custom study with its error object.
        /// </summary>
        public void CustomStudyResolved(QUAREVIACustomStudy a, QUAREVIAError b)
        {
            if ((m_CustomStudyResolvedDelegate != null))
            {
                m_CustomStudyResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with only the study.
        /// </summary>
        public void CustomStudyAdded(QUAREVIACustomStudy a)
        {
            if ((m_CustomStudyAddedDelegate != null))
            {
                m_CustomStudyAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form with study and int.
        /// </summary>
        public void CustomStudyUpdated(QUAREVIACustomStudy a, int b)
        {
            if ((m_CustomStudyUpdatedDelegate != null))
            {
                m_CustomStudyUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// One condition with its error object.
        /// </summary>
        public void ConditionResolved(QUAREVIACondition a, QUAREVIAError b)
        {
            if ((m_ConditionResolvedDelegate != null))
            {
                m_ConditionResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with only the condition.
        /// </summary>
        public void ConditionAdded(QUAREVIACondition a)
        {
            if ((m_ConditionAddedDelegate != null))
            {
                m_ConditionAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form with condition and int.
        /// </summary>
        public void ConditionUpdated(QUAREVIACondition a, int b)
        {
            if ((m_ConditionUpdatedDelegate != null))
            {
                m_ConditionUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// One trading system with its error object.
        /// </summary>
        public void TradingSystemResolved(QUAREVIATradingSystem a, QUAREVIAError b)
        {
            if ((m_TradingSystemResolvedDelegate != null))
            {
                m_TradingSystemResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// The second argument is an add-info object rather than an error; both go to the handler
        /// unchanged.
        /// </summary>
        public void TradingSystemAddNotification(QUAREVIATradingSystem a, QUAREVIATradingSystemAddInfo b)
        {
            if ((m_TradingSystemAddNotificationDelegate != null))
            {
                m_TradingSystemAddNotificationDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Like the add notification but with an update-info object, routed to its own field.
        /// </summary>
        public void TradingSystemUpdateNotification(QUAREVIATradingSystem a, QUAREVIATradingSystemUpdateInfo b)
        {
            if ((m_TradingSystemUpdateNotificationDelegate != null))
            {
                m_TradingSystemUpdateNotificationDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// One expression with its error object.
        /// </summary>
        public void ExpressionResolved(QUAREVIAExpression a, QUAREVIAError b)
        {
            if ((m_ExpressionResolvedDelegate != null))
            {
                m_ExpressionResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Added form with only the expression.
        /// </summary>
        public void ExpressionAdded(QUAREVIAExpression a)
        {
            if ((m_ExpressionAddedDelegate != null))
            {
                m_ExpressionAddedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Updated form with expression and int.
        /// </summary>
        public void ExpressionUpdated(QUAREVIAExpression a, int b)
        {
            if ((m_ExpressionUpdatedDelegate != null))
            {
                m_ExpressionUpdatedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// A string and an error, no other payload.
        /// </summary>
        public void AlgorithmicOrderRegistrationComplete(string a, QUAREVIAError b)
        {
            if ((m_AlgorithmicOrderRegistrationCompleteDelegate != null))
            {
                m_AlgorithmicOrderRegistrationCompleteDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// A string, then parameters and properties objects, forwarded in that order.
        /// </summary>
        public void AlgorithmicOrderPlaced(string a, QUAREVIAAlgorithmicOrderParameters b, QUAREVIAAlgorithmicOrderProperties c)
        {
            if ((m_AlgorithmicOrderPlacedDelegate != null))
            {
                m_AlgorithmicOrderPlacedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Timed bars Inserted callback, completing the family begun with TimedBarsResolved.
        /// </summary>
        public void TimedBarsInserted(QUAREVIATimedBars a, int b)
        {
            if ((m_TimedBarsInsertedDelegate != null))
            {
                m_TimedBarsInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Timed bars Removed callback; the int goes through unchanged.
        /// </summary>
        public void TimedBarsRemoved(QUAREVIATimedBars a, int b)
        {
            if ((m_TimedBarsRemovedDelegate != null))
            {
                m_TimedBarsRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Constant volume bars Inserted callback.
        /// </summary>
        public void ConstantVolumeBarsInserted(QUAREVIAConstantVolumeBars a, int b)
        {
            if ((m_ConstantVolumeBarsInsertedDelegate != null))
            {
                m_ConstantVolumeBarsInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Constant volume bars Removed callback.
        /// </summary>
        public void ConstantVolumeBarsRemoved(QUAREVIAConstantVolumeBars a, int b)
        {
            if ((m_ConstantVolumeBarsRemovedDelegate != null))
            {
                m_ConstantVolumeBarsRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Point-and-figure bars Inserted callback.
        /// </summary>
        public void PointAndFigureBarsInserted(QUAREVIAPointAndFigureBars a, int b)
        {
            if ((m_PointAndFigureBarsInsertedDelegate != null))
            {
                m_PointAndFigureBarsInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Point-and-figure bars Removed callback.
        /// </summary>
        public void PointAndFigureBarsRemoved(QUAREVIAPointAndFigureBars a, int b)
        {
            if ((m_PointAndFigureBarsRemovedDelegate != null))
            {
                m_PointAndFigureBarsRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Yields Inserted callback.
        /// </summary>
        public void YieldsInserted(QUAREVIAYields a, int b)
        {
            if ((m_YieldsInsertedDelegate != null))
            {
                m_YieldsInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Yields Removed callback.
        /// </summary>
        public void YieldsRemoved(QUAREVIAYields a, int b)
        {
            if ((m_YieldsRemovedDelegate != null))
            {
                m_YieldsRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// TFlow bars Inserted callback.
        /// </summary>
        public void TFlowBarsInserted(CQGTFlowBars a, int b)
        {
            if ((m_TFlowBarsInsertedDelegate != null))
            {
                m_TFlowBarsInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// TFlow bars Removed callback.
        /// </summary>
        public void TFlowBarsRemoved(CQGTFlowBars a, int b)
        {
            if ((m_TFlowBarsRemovedDelegate != null))
            {
                m_TFlowBarsRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Expression Inserted callback; the int is forwarded as given.
        /// </summary>
        public void ExpressionInserted(QUAREVIAExpression a, int b)
        {
            if ((m_ExpressionInsertedDelegate != null))
            {
                m_ExpressionInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Expression Removed callback.
        /// </summary>
        public void ExpressionRemoved(QUAREVIAExpression a, int b)
        {
            if ((m_ExpressionRemovedDelegate != null))
            {
                m_ExpressionRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Condition Inserted callback.
        /// </summary>
        public void ConditionInserted(QUAREVIACondition a, int b)
        {
            if ((m_ConditionInsertedDelegate != null))
            {
                m_ConditionInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Condition Removed callback.
        /// </summary>
        public void ConditionRemoved(QUAREVIACondition a, int b)
        {
            if ((m_ConditionRemovedDelegate != null))
            {
                m_ConditionRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Custom study Inserted callback.
        /// </summary>
        public void CustomStudyInserted(QUAREVIACustomStudy a, int b)
        {
            if ((m_CustomStudyInsertedDelegate != null))
            {
                m_CustomStudyInsertedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Custom study Removed callback, closing the second Inserted and Removed block.
        /// </summary>
        public void CustomStudyRemoved(QUAREVIACustomStudy a, int b)
        {
            if ((m_CustomStudyRemovedDelegate != null))
            {
                m_CustomStudyRemovedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// One status enum value, routed to its own field apart from the other connection
        /// callbacks.
        /// </summary>
        public void ICConnectionStatusChanged(eICConnectionStatus a)
        {
            if ((m_ICConnectionStatusChangedDelegate != null))
            {
                m_ICConnectionStatusChangedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// A side-filter enum, an integer collection and a string collection, passed in that order.
        /// </summary>
        public void AllOrdersCanceled(eOrderSideFilter a, QUAREVIAIntegerCollection b, QUAREVIAStringCollection c)
        {
            if ((m_AllOrdersCanceledDelegate != null))
            {
                m_AllOrdersCanceledDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Instruments group plus error.
        /// </summary>
        public void InstrumentsGroupResolved(QUAREVIAInstrumentsGroup a, QUAREVIAError b)
        {
            if ((m_InstrumentsGroupResolvedDelegate != null))
            {
                m_InstrumentsGroupResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Leads with eChangeType, the same enum OrderChanged starts with, then the group and a
        /// string collection.
        /// </summary>
        public void InstrumentsGroupChanged(eChangeType a, QUAREVIAInstrumentsGroup b, QUAREVIAStringCollection c)
        {
            if ((m_InstrumentsGroupChangedDelegate != null))
            {
                m_InstrumentsGroupChangedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Timestamps object plus error.
        /// </summary>
        public void BarsTimestampsResolved(QUAREVIABarsTimestamps a, QUAREVIAError b)
        {
            if ((m_BarsTimestampsResolvedDelegate != null))
            {
                m_BarsTimestampsResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Strategy definition plus error.
        /// </summary>
        public void StrategyDefinitionProgress(QUAREVIAStrategyDefinition a, QUAREVIAError b)
        {
            if ((m_StrategyDefinitionProgressDelegate != null))
            {
                m_StrategyDefinitionProgressDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Trading system with an insert-info object.
        /// </summary>
        public void TradingSystemInsertNotification(QUAREVIATradingSystem a, QUAREVIATradingSystemInsertInfo b)
        {
            if ((m_TradingSystemInsertNotificationDelegate != null))
            {
                m_TradingSystemInsertNotificationDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Trading system with a remove-info object.
        /// </summary>
        public void TradingSystemRemoveNotification(QUAREVIATradingSystem a, QUAREVIATradingSystemRemoveInfo b)
        {
            if ((m_TradingSystemRemoveNotificationDelegate != null))
            {
                m_TradingSystemRemoveNotificationDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Trading system with a relation-add-info object; each trading-system notification has its
        /// own field.
        /// </summary>
        public void TradingSystemTradeRelationAddNotification(QUAREVIATradingSystem a, QUAREVIATradingSystemRelationAddInfo b)
        {
            if ((m_TradingSystemTradeRelationAddNotificationDelegate != null))
            {
                m_TradingSystemTradeRelationAddNotificationDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// An int, the exchanges collection and the error, in that order.
        /// </summary>
        public void TradableExchangesResolved(int a, QUAREVIAExchanges b, QUAREVIAError c)
        {
            if ((m_TradableExchangesResolvedDelegate != null))
            {
                m_TradableExchangesResolvedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// The request object sits between the sessions collection and the error.
        /// </summary>
        public void HistoricalSessionsResolved(QUAREVIASessionsCollection a, QUAREVIAHistoricalSessionsRequest b, QUAREVIAError c)
        {
            if ((m_HistoricalSessionsResolvedDelegate != null))
            {
                m_HistoricalSessionsResolvedDelegate(a, b, c);
                return;
            }
        }
        
        /// <summary>
        /// Summaries statement plus error.
        /// </summary>
        public void SummariesStatementResolved(QUAREVIASummariesStatement a, QUAREVIAError b)
        {
            if ((m_SummariesStatementResolvedDelegate != null))
            {
                m_SummariesStatementResolvedDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Positions statement plus error, the last callback in the class.
        /// </summary>
        public void PositionsStatementResolved(QUAREVIAPositionsStatement a, QUAREVIAError b)
        {
            if ((m_PositionsStatementResolvedDelegate != null))
            {
                m_PositionsStatementResolvedDelegate(a, b);
                return;
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can create a sink; callers outside it reach one
        /// only as the events interface.
        /// </summary>
        internal _ICQGCELEvents_SinkHelper()
        {
            // The cookie starts at 0, and no method in this class reads or changes it afterwards.
            this.m_dwCookie = 0;
            // Reference-type fields already default to null, so these assignments restate the
            // starting state: until outside code sets a delegate, every callback returns without
            // doing anything.
            this.m_ManualFillUpdateResolvedDelegate = null;
            this.m_ManualFillsResolvedDelegate = null;
            this.m_ManualFillChangedDelegate = null;
            this.m_AuthenticationStatusChangedDelegate = null;
            this.m_PasswordChangedDelegate = null;
            this.m_AdvancedStudyDefinitionsResolvedDelegate = null;
            this.m_AdvancedStudyResolvedDelegate = null;
            this.m_AdvancedStudyAddedDelegate = null;
            this.m_AdvancedStudyUpdatedDelegate = null;
            this.m_AdvancedStudyInsertedDelegate = null;
            this.m_AdvancedStudyRemovedDelegate = null;
            this.m_SubMinuteBarsResolvedDelegate = null;
            this.m_SubMinuteBarsAddedDelegate = null;
            this.m_SubMinuteBarsUpdatedDelegate = null;
            this.m_SubMinuteBarsInsertedDelegate = null;
            this.m_SubMinuteBarsRemovedDelegate = null;
            this.m_InstrumentResolvedDelegate = null;
            this.m_StrategyQuoteRequestResolvedDelegate = null;
            this.m_Obsolete104Delegate = null;
            this.m_Obsolete105Delegate = null;
            this.m_Obsolete106Delegate = null;
            this.m_Obsolete107Delegate = null;
            this.m_Obsolete108Delegate = null;
            this.m_RenkoBarsResolvedDelegate = null;
            this.m_RenkoBarsAddedDelegate = null;
            this.m_RenkoBarsUpdatedDelegate = null;
            this.m_RenkoBarsInsertedDelegate = null;
            this.m_RenkoBarsRemovedDelegate = null;
            this.m_RangeBarsResolvedDelegate = null;
            this.m_RangeBarsAddedDelegate = null;
            this.m_RangeBarsUpdatedDelegate = null;
            this.m_RangeBarsInsertedDelegate = null;
            this.m_RangeBarsRemovedDelegate = null;
            this.m_TicksRemovedDelegate = null;
            this.m_QFormulaDefinitionResolvedDelegate = null;
            this.m_QFormulaCreatedDelegate = null;
            this.m_QFormulaDeletedDelegate = null;
            this.m_QFormulaDefinitionResolvedExDelegate = null;
            this.m_LineTimeChangedDelegate = null;
            this.m_GWConnectionStatusChangedDelegate = null;
            this.m_DataConnectionStatusChangedDelegate = null;
            this.m_InstrumentSubscribedDelegate = null;
            this.m_InstrumentChangedDelegate = null;
            this.m_InstrumentDOMChangedDelegate = null;
            this.m_AccountChangedDelegate = null;
            this.m_IsReadyDelegate = null;
            this.m_OnIdleDelegate = null;
            this.m_DataErrorDelegate = null;
            this.m_CELStartedDelegate = null;
            this.m_IncorrectSymbolDelegate = null;
            this.m_CommodityInstrumentsResolvedDelegate = null;
            this.m_GWEnvironmentChangedDelegate = null;
            this.m_CurrencyRatesChangedDelegate = null;
            this.m_OnQueryProgressDelegate = null;
            this.m_OrderChangedDelegate = null;
            this.m_DataSourcesResolvedDelegate = null;
            this.m_DataSourceSymbolsResolvedDelegate = null;
            this.m_CustomSessionsResolvedDelegate = null;
            this.m_TradableCommoditiesResolvedDelegate = null;
            this.m_TicksResolvedDelegate = null;
            this.m_TicksAddedDelegate = null;
            this.m_TimedBarsResolvedDelegate = null;
            this.m_TimedBarsAddedDelegate = null;
            this.m_TimedBarsUpdatedDelegate = null;
            this.m_ConstantVolumeBarsResolvedDelegate = null;
            this.m_ConstantVolumeBarsAddedDelegate = null;
            this.m_ConstantVolumeBarsUpdatedDelegate = null;
            this.m_PointAndFigureBarsResolvedDelegate = null;
            this.m_PointAndFigureBarsAddedDelegate = null;
            this.m_PointAndFigureBarsUpdatedDelegate = null;
            this.m_YieldsResolvedDelegate = null;
            this.m_YieldsAddedDelegate = null;
            this.m_YieldsUpdatedDelegate = null;
            this.m_TFlowBarsResolvedDelegate = null;
            this.m_TFlowBarsAddedDelegate = null;
            this.m_TFlowBarsUpdatedDelegate = null;
            this.m_CustomStudyDefinitionsResolvedDelegate = null;
            this.m_TradingSystemDefinitionsResolvedDelegate = null;
            this.m_ConditionDefinitionsResolvedDelegate = null;
            this.m_QFormulaDefinitionsResolvedDelegate = null;
            this.m_CustomStudyResolvedDelegate = null;
            this.m_CustomStudyAddedDelegate = null;
            this.m_CustomStudyUpdatedDelegate = null;
            this.m_ConditionResolvedDelegate = null;
            this.m_ConditionAddedDelegate = null;
            this.m_ConditionUpdatedDelegate = null;
            this.m_TradingSystemResolvedDelegate = null;
            this.m_TradingSystemAddNotificationDelegate = null;
            this.m_TradingSystemUpdateNotificationDelegate = null;
            this.m_ExpressionResolvedDelegate = null;
            this.m_ExpressionAddedDelegate = null;
            this.m_ExpressionUpdatedDelegate = null;
            this.m_AlgorithmicOrderRegistrationCompleteDelegate = null;
            this.m_AlgorithmicOrderPlacedDelegate = null;
            this.m_TimedBarsInsertedDelegate = null;
            this.m_TimedBarsRemovedDelegate = null;
            this.m_ConstantVolumeBarsInsertedDelegate = null;
            this.m_ConstantVolumeBarsRemovedDelegate = null;
            this.m_PointAndFigureBarsInsertedDelegate = null;
            this.m_PointAndFigureBarsRemovedDelegate = null;
            this.m_YieldsInsertedDelegate = null;
            this.m_YieldsRemovedDelegate = null;
            this.m_TFlowBarsInsertedDelegate = null;
            this.m_TFlowBarsRemovedDelegate = null;
            this.m_ExpressionInsertedDelegate = null;
            this.m_ExpressionRemovedDelegate = null;
            this.m_ConditionInsertedDelegate = null;
            this.m_ConditionRemovedDelegate = null;
            this.m_CustomStudyInsertedDelegate = null;
            this.m_CustomStudyRemovedDelegate = null;
            this.m_ICConnectionStatusChangedDelegate = null;
            this.m_AllOrdersCanceledDelegate = null;
            this.m_InstrumentsGroupResolvedDelegate = null;
            this.m_InstrumentsGroupChangedDelegate = null;
            this.m_BarsTimestampsResolvedDelegate = null;
            this.m_StrategyDefinitionProgressDelegate = null;
            this.m_TradingSystemInsertNotificationDelegate = null;
            this.m_TradingSystemRemoveNotificationDelegate = null;
            this.m_TradingSystemTradeRelationAddNotificationDelegate = null;
            this.m_TradableExchangesResolvedDelegate = null;
            this.m_HistoricalSessionsResolvedDelegate = null;
            this.m_SummariesStatementResolvedDelegate = null;
            this.m_PositionsStatementResolvedDelegate = null;
        }
    }
}
#pragma warning restore 1591
