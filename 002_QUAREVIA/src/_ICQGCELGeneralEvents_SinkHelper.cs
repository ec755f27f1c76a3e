/*
 * Receives the callbacks of the _ICQGCELGeneralEvents interface and forwards each one to its
 * matching delegate field when that field is set; otherwise the callback returns without doing
 * anything. The delegate fields and m_dwCookie are public so that code registering this object as
 * an event sink can attach handlers and keep the cookie it needs to unregister. No state is shared
 * between callbacks apart from these fields.
 */
#pragma warning disable 1591

namespace QUAREVIA
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None means COM clients get no generated class interface and reach this
    /// object only through the interfaces it implements. FHidden marks the type as hidden in
    /// type-library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _ICQGCELGeneralEvents_SinkHelper : _ICQGCELGeneralEvents
    {
        /// <summary>
        /// Each delegate field below backs one callback of the interface. A null field means that
        /// callback is silently ignored.
        /// </summary>
        public _ICQGCELGeneralEvents_CELStartedEventHandler m_CELStartedDelegate;
        
        public _ICQGCELGeneralEvents_LineTimeChangedEventHandler m_LineTimeChangedDelegate;
        
        public _ICQGCELGeneralEvents_GWConnectionStatusChangedEventHandler m_GWConnectionStatusChangedDelegate;

        public _ICQGCELGeneralEvents_DataConnectionStatusChangedEventHandler m_DataConnectionStatusChangedDelegate;
        
        public _ICQGCELGeneralEvents_IsReadyEventHandler m_IsReadyDelegate;
        
        public _ICQGCELGeneralEvents_OnIdleEventHandler m_OnIdleDelegate;
        
        public _ICQGCELGeneralEvents_DataErrorEventHandler m_DataErrorDelegate;

        public _ICQGCELGeneralEvents_CurrencyRatesChangedEventHandler m_CurrencyRatesChangedDelegate;
        
        /// <summary>
        /// Holds the connection-point cookie stored by whoever registers this sink, so that exact
        /// registration can be undone later. The constructor sets it to 0, and it stays 0 until the
        /// registering code sets it.
        /// </summary>
        public int m_dwCookie;
        
        public void CELStarted()
        {
            // Because of this null check, a helper that carries only one handler can still receive
            // every callback of the interface without failing on the callbacks it has no handler
            // for.
            if ((this.m_CELStartedDelegate != null))
            {
                this.m_CELStartedDelegate();
            }
            else
            {
            }
        }
        
        public void LineTimeChanged(DateTime CurrentTime)
        {
            if ((this.m_LineTimeChangedDelegate != null))
            {
                this.m_LineTimeChangedDelegate(CurrentTime);
            }
            else
            {
            }
        }
        
        public void GWConnectionStatusChanged(eConnectionStatus cs)
        {
            if ((this.m_GWConnectionStatusChangedDelegate != null))
            {
                this.m_GWConnectionStatusChangedDelegate(cs);
            }
            else
            {
            }
        }
        
        public void DataConnectionStatusChanged(eConnectionStatus cs)
        {
            if ((this.m_DataConnectionStatusChangedDelegate != null))
            {
                this.m_DataConnectionStatusChangedDelegate(cs);
            }
            else
            {
            }
        }
        
        /// <summary>
        /// The ref parameter is handed to the delegate as out, so any handler must assign rs. With
        /// no handler, rs keeps whatever value the caller supplied.
        /// </summary>
        public void IsReady(ref eReadyStatus rs)
        {
            if ((this.m_IsReadyDelegate != null))
            {
                this.m_IsReadyDelegate(out rs);
            }
            else
            {
            }
        }
        
        public void OnIdle()
        {
            if ((this.m_OnIdleDelegate != null))
            {
                this.m_OnIdleDelegate();
            }
            else
            {
            }
        }
        
        public void DataError(object Object, string DataErrorString)
        {
            if ((this.m_DataErrorDelegate != null))
            {
                this.m_DataErrorDelegate(Object, DataErrorString);
            }
            else
            {
            }
        }

        public void CurrencyRatesChanged(QUAREVIACurrencyRates CurrencyRates)
        {
            if ((this.m_CurrencyRatesChangedDelegate != null))
            {
                this.m_CurrencyRatesChangedDelegate(CurrencyRates);
            }
            else
            {
            }
        }
        
        /// <summary>
        /// The constructor is internal, so only code in this assembly creates sinks. The
        /// assignments repeat the field defaults, leaving every callback inert until a delegate is
        /// set.
        /// </summary>
        internal _ICQGCELGeneralEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_CELStartedDelegate = null;
            this.m_LineTimeChangedDelegate = null;
            this.m_GWConnectionStatusChangedDelegate = null;
            this.m_DataConnectionStatusChangedDelegate = null;
            this.m_IsReadyDelegate = null;
            this.m_OnIdleDelegate = null;
            this.m_DataErrorDelegate = null;
            this.m_CurrencyRatesChangedDelegate = null;
        }
    }
}
