using System;
using System.Collections;
using System.Threading;

namespace QUAREVIA
{
	/// <summary>Library event provider. Provides connection points for library events.</summary>
	internal sealed partial class _ICQGCELGeneralEvents_EventProvider: _ICQGCELGeneralEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor and read only by Init. The connection point is looked up
		/// from it on every first subscription, including after all handlers were removed.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Null until the first add and null again after the last remove. m_aEventSinkHelpers is
		/// set and cleared together with it, so both are null or both are non-null.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint	= null;
		private ArrayList		m_aEventSinkHelpers	= null;

		/// <summary>
		/// Called only under the lock and only when m_ConnectionPoint is null. If
		/// FindConnectionPoint fails, COM interop raises an exception before any field changes, so
		/// the next add tries again.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tempCP = null;
			// Interface ID passed to FindConnectionPoint. Guid(byte[]) needs exactly 16 bytes and
			// reads the first three fields little-endian.
			Guid tempid = new Guid(new byte[] {9,196,175,95,239,82,133,72,133,190,172,157,7,45,97,223});
			m_ConnectionPointContainer.FindConnectionPoint(ref tempid, out tempCP);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)tempCP;

			// A new list is made each time the connection point is obtained, because the last
			// remove drops the old one.
			m_aEventSinkHelpers = new ArrayList();
		}

		// Event CELStarted 

		/// <summary>
		/// Adds an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void add_CELStarted(_ICQGCELGeneralEvents_CELStartedEventHandler value)
		{
			// Every add, including a repeat of the same handler, creates its own sink and makes
			// its own Advise call. A handler added twice is therefore called twice and needs two
			// removes. Only the CELStarted delegate is set on this sink.
			_ICQGCELGeneralEvents_SinkHelper	EventSink;
			int							iCookie = 0;
			bool						bLockTaken = false;
			try
			{
				// The ref flag lets finally release the lock only if Enter actually took it.
				Monitor.Enter(this, ref bLockTaken);
				if(m_ConnectionPoint == null){
					Init();
				}

				EventSink = new _ICQGCELGeneralEvents_SinkHelper();
				// Advise runs before the list add, so if it throws, no sink without a cookie is
				// kept. The cookie is the only handle Unadvise accepts.
				m_ConnectionPoint.Advise(EventSink,out iCookie);
				EventSink.m_dwCookie = iCookie;
				EventSink.m_CELStartedDelegate = value;
				m_aEventSinkHelpers.Add(EventSink);
			}
			finally
			{
				if (bLockTaken)
					Monitor.Exit (this);
			}
		}

		/// <summary>
		/// Removes an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void remove_CELStarted(_ICQGCELGeneralEvents_CELStartedEventHandler value)
		{
			// Removes only the first sink whose CELStarted delegate equals value, and delegate
			// equality compares target and method. If nothing matches, or there are no
			// subscriptions, nothing happens.
			int				nCount, n;
			_ICQGCELGeneralEvents_SinkHelper	EventSink;

			try
			{
				Monitor.Enter(this);

				if(m_aEventSinkHelpers!=null) {
					nCount = m_aEventSinkHelpers.Count;

					for(n=0;n<nCount;n++) {
						EventSink = (_ICQGCELGeneralEvents_SinkHelper)(m_aEventSinkHelpers[n]);
						if ( (EventSink.m_CELStartedDelegate != null)&&(EventSink.m_CELStartedDelegate.Equals(value)) ) {
							// The sink leaves the list before Unadvise, and break ends the loop
							// right after, so the stale nCount never indexes past the shortened
							// list.
							m_aEventSinkHelpers.RemoveAt(n);
							m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);

							// nCount was read before RemoveAt, so 1 here means the list is now
							// empty. The list holds sinks for all eight events, so removing the
							// last handler of any event releases the connection point and nulls
							// both fields. The next add then runs Init again.
							if(nCount <= 1) {
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} //for
				} // if
			}
			finally
			{
				Monitor.Exit (this);
			}
		}

		// Event LineTimeChanged 

		/// <summary>
		/// Adds an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void add_LineTimeChanged(_ICQGCELGeneralEvents_LineTimeChangedEventHandler value)
		{
			// Uses one new sink and one Advise per call, as add_CELStarted does, storing only the
			// LineTimeChanged delegate.
			_ICQGCELGeneralEvents_SinkHelper	EventSink;
			int							iCookie = 0;
			bool						bLockTaken = false;
			try
			{
				Monitor.Enter(this, ref bLockTaken);
				if(m_ConnectionPoint == null){
					Init();
				}

				EventSink = new _ICQGCELGeneralEvents_SinkHelper();
				m_ConnectionPoint.Advise(EventSink,out iCookie);
				EventSink.m_dwCookie = iCookie;
				EventSink.m_LineTimeChangedDelegate = value;
				m_aEventSinkHelpers.Add(EventSink);
			}
			finally
			{
				if (bLockTaken)
					Monitor.Exit (this);
			}
		}

		/// <summary>
		/// Removes an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void remove_LineTimeChanged(_ICQGCELGeneralEvents_LineTimeChangedEventHandler value)
		{
			// Drops the first sink whose LineTimeChanged delegate equals value. If nothing
			// matches, nothing happens.
			int				nCount, n;
			_ICQGCELGeneralEvents_SinkHelper	EventSink;

			try
			{
				Monitor.Enter(this);

				if(m_aEventSinkHelpers!=null) {
					nCount = m_aEventSinkHelpers.Count;

					for(n=0;n<nCount;n++) {
						EventSink = (_ICQGCELGeneralEvents_SinkHelper)(m_aEventSinkHelpers[n]);
						if ( (EventSink.m_LineTimeChangedDelegate != null)&&(EventSink.m_LineTimeChangedDelegate.Equals(value)) ) {
							m_aEventSinkHelpers.RemoveAt(n);
							m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);

							if(nCount <= 1) {
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} //for
				} // if
			}
			finally
			{
				Monitor.Exit (this);
			}
		}

		// Event GWConnectionStatusChanged 

		/// <summary>
		/// Adds an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void add_GWConnectionStatusChanged(_ICQGCELGeneralEvents_GWConnectionStatusChangedEventHandler value)
		{
			// Uses one new sink and one Advise per call, storing only the
			// GWConnectionStatusChanged delegate.
			_ICQGCELGeneralEvents_SinkHelper	EventSink;
			int							iCookie = 0;
			bool						bLockTaken = false;
			try
			{
				Monitor.Enter(this, ref bLockTaken);
				if(m_ConnectionPoint == null){
					Init();
				}

				EventSink = new _ICQGCELGeneralEvents_SinkHelper();
				m_ConnectionPoint.Advise(EventSink,out iCookie);
				EventSink.m_dwCookie = iCookie;
				EventSink.m_GWConnectionStatusChangedDelegate = value;
				m_aEventSinkHelpers.Add(EventSink);
			}
			finally
			{
				if (bLockTaken)
					Monitor.Exit (this);
			}
		}

		/// <summary>
		/// Removes an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void remove_GWConnectionStatusChanged(_ICQGCELGeneralEvents_GWConnectionStatusChangedEventHandler value)
		{
			// Drops the first sink whose GWConnectionStatusChanged delegate equals value. If
			// nothing matches, nothing happens.
			int				nCount, n;
			_ICQGCELGeneralEvents_SinkHelper	EventSink;

			try
			{
				Monitor.Enter(this);

				if(m_aEventSinkHelpers!=null) {
					nCount = m_aEventSinkHelpers.Count;

					for(n=0;n<nCount;n++) {
						EventSink = (_ICQGCELGeneralEvents_SinkHelper)(m_aEventSinkHelpers[n]);
						if ( (EventSink.m_GWConnectionStatusChangedDelegate != null)&&(EventSink.m_GWConnectionStatusChangedDelegate.Equals(value)) ) {
							m_aEventSinkHelpers.RemoveAt(n);
							m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);

							if(nCount <= 1) {
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} //for
				} // if
			}
			finally
			{
				Monitor.Exit (this);
			}
		}

		// Event DataConnectionStatusChanged 

		/// <summary>
		/// Adds an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void add_DataConnectionStatusChanged(_ICQGCELGeneralEvents_DataConnectionStatusChangedEventHandler value)
		{
			// Uses one new sink and one Advise per call, storing only the
			// DataConnectionStatusChanged delegate.
			_ICQGCELGeneralEvents_SinkHelper	EventSink;
			int							iCookie = 0;
			bool						bLockTaken = false;
			try
			{
				Monitor.Enter(this, ref bLockTaken);
				if(m_ConnectionPoint == null){
					Init();
				}

				EventSink = new _ICQGCELGeneralEvents_SinkHelper();
				m_ConnectionPoint.Advise(EventSink,out iCookie);
				EventSink.m_dwCookie = iCookie;
				EventSink.m_DataConnectionStatusChangedDelegate = value;
				m_aEventSinkHelpers.Add(EventSink);
			}
			finally
			{
				if (bLockTaken)
					Monitor.Exit (this);
			}
		}

		/// <summary>
		/// Removes an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void remove_DataConnectionStatusChanged(_ICQGCELGeneralEvents_DataConnectionStatusChangedEventHandler value)
		{
			// Drops the first sink whose DataConnectionStatusChanged delegate equals value. If
			// nothing matches, nothing happens.
			int				nCount, n;
			_ICQGCELGeneralEvents_SinkHelper	EventSink;

			try
			{
				Monitor.Enter(this);

				if(m_aEventSinkHelpers!=null) {
					nCount = m_aEventSinkHelpers.Count;

					for(n=0;n<nCount;n++) {
						EventSink = (_ICQGCELGeneralEvents_SinkHelper)(m_aEventSinkHelpers[n]);
						if ( (EventSink.m_DataConnectionStatusChangedDelegate != null)&&(EventSink.m_DataConnectionStatusChangedDelegate.Equals(value)) ) {
							m_aEventSinkHelpers.RemoveAt(n);
							m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);

							if(nCount <= 1) {
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} //for
				} // if
			}
			finally
			{
				Monitor.Exit (this);
			}
		}

		// Event IsReady 

		/// <summary>
		/// Adds an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void add_IsReady(_ICQGCELGeneralEvents_IsReadyEventHandler value)
		{
			// Uses one new sink and one Advise per call, storing only the IsReady delegate.
			_ICQGCELGeneralEvents_SinkHelper	EventSink;
			int							iCookie = 0;
			bool						bLockTaken = false;
			try
			{
				Monitor.Enter(this, ref bLockTaken);
				if(m_ConnectionPoint == null){
					Init();
				}

				EventSink = new _ICQGCELGeneralEvents_SinkHelper();
				m_ConnectionPoint.Advise(EventSink,out iCookie);
				EventSink.m_dwCookie = iCookie;
				EventSink.m_IsReadyDelegate = value;
				m_aEventSinkHelpers.Add(EventSink);
			}
			finally
			{
				if (bLockTaken)
					Monitor.Exit (this);
			}
		}

		/// <summary>
		/// Removes an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void remove_IsReady(_ICQGCELGeneralEvents_IsReadyEventHandler value)
		{
			// Drops the first sink whose IsReady delegate equals value. If nothing matches,
			// nothing happens.
			int				nCount, n;
			_ICQGCELGeneralEvents_SinkHelper	EventSink;

			try
			{
				Monitor.Enter(this);

				if(m_aEventSinkHelpers!=null) {
					nCount = m_aEventSinkHelpers.Count;

					for(n=0;n<nCount;n++) {
						EventSink = (_ICQGCELGeneralEvents_SinkHelper)(m_aEventSinkHelpers[n]);
						if ( (EventSink.m_IsReadyDelegate != null)&&(EventSink.m_IsReadyDelegate.Equals(value)) ) {
							m_aEventSinkHelpers.RemoveAt(n);
							m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);

							if(nCount <= 1) {
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} //for
				} // if
			}
			finally
			{
				Monitor.Exit (this);
			}
		}

		// Event OnIdle 

		/// <summary>
		/// Adds an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void add_OnIdle(_ICQGCELGeneralEvents_OnIdleEventHandler value)
		{
			// Uses one new sink and one Advise per call, storing only the OnIdle delegate.
			_ICQGCELGeneralEvents_SinkHelper	EventSink;
			int							iCookie = 0;
			bool						bLockTaken = false;
			try
			{
				Monitor.Enter(this, ref bLockTaken);
				if(m_ConnectionPoint == null){
					Init();
				}

				EventSink = new _ICQGCELGeneralEvents_SinkHelper();
				m_ConnectionPoint.Advise(EventSink,out iCookie);
				EventSink.m_dwCookie = iCookie;
				EventSink.m_OnIdleDelegate = value;
				m_aEventSinkHelpers.Add(EventSink);
			}
			finally
			{
				if (bLockTaken)
					Monitor.Exit (this);
			}
		}

		/// <summary>
		/// Removes an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void remove_OnIdle(_ICQGCELGeneralEvents_OnIdleEventHandler value)
		{
			// Drops the first sink whose OnIdle delegate equals value. If nothing matches, nothing
			// happens.
			int				nCount, n;
			_ICQGCELGeneralEvents_SinkHelper	EventSink;

			try
			{
				Monitor.Enter(this);

				if(m_aEventSinkHelpers!=null) {
					nCount = m_aEventSinkHelpers.Count;

					for(n=0;n<nCount;n++) {
						EventSink = (_ICQGCELGeneralEvents_SinkHelper)(m_aEventSinkHelpers[n]);
						if ( (EventSink.m_OnIdleDelegate != null)&&(EventSink.m_OnIdleDelegate.Equals(value)) ) {
							m_aEventSinkHelpers.RemoveAt(n);
							m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);

							if(nCount <= 1) {
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} //for
				} // if
			}
			finally
			{
				Monitor.Exit (this);
			}
		}

		// Event DataError 

		/// <summary>
		/// Adds an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void add_DataError(_ICQGCELGeneralEvents_DataErrorEventHandler value)
		{
			// Uses one new sink and one Advise per call, storing only the DataError delegate.
			_ICQGCELGeneralEvents_SinkHelper	EventSink;
			int							iCookie = 0;
			bool						bLockTaken = false;
			try
			{
				Monitor.Enter(this, ref bLockTaken);
				if(m_ConnectionPoint == null){
					Init();
				}

				EventSink = new _ICQGCELGeneralEvents_SinkHelper();
				m_ConnectionPoint.Advise(EventSink,out iCookie);
				EventSink.m_dwCookie = iCookie;
				EventSink.m_DataErrorDelegate = value;
				m_aEventSinkHelpers.Add(EventSink);
			}
			finally
			{
				if (bLockTaken)
					Monitor.Exit (this);
			}
		}

		/// <summary>
		/// Removes an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void remove_DataError(_ICQGCELGeneralEvents_DataErrorEventHandler value)
		{
			// Drops the first sink whose DataError delegate equals value. If nothing matches,
			// nothing happens.
			int				nCount, n;
			_ICQGCELGeneralEvents_SinkHelper	EventSink;

			try
			{
				Monitor.Enter(this);

				if(m_aEventSinkHelpers!=null) {
					nCount = m_aEventSinkHelpers.Count;

					for(n=0;n<nCount;n++) {
						EventSink = (_ICQGCELGeneralEvents_SinkHelper)(m_aEventSinkHelpers[n]);
						if ( (EventSink.m_DataErrorDelegate != null)&&(EventSink.m_DataErrorDelegate.Equals(value)) ) {
							m_aEventSinkHelpers.RemoveAt(n);
							m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);

							if(nCount <= 1) {
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} //for
				} // if
			}
			finally
			{
				Monitor.Exit (this);
			}
		}

		// Event CurrencyRatesChanged 

		/// <summary>
		/// Adds an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void add_CurrencyRatesChanged(_ICQGCELGeneralEvents_CurrencyRatesChangedEventHandler value)
		{
			// Uses one new sink and one Advise per call, storing only the CurrencyRatesChanged
			// delegate.
			_ICQGCELGeneralEvents_SinkHelper	EventSink;
			int							iCookie = 0;
			bool						bLockTaken = false;
			try
			{
				Monitor.Enter(this, ref bLockTaken);
				if(m_ConnectionPoint == null){
					Init();
				}

				EventSink = new _ICQGCELGeneralEvents_SinkHelper();
				m_ConnectionPoint.Advise(EventSink,out iCookie);
				EventSink.m_dwCookie = iCookie;
				EventSink.m_CurrencyRatesChangedDelegate = value;
				m_aEventSinkHelpers.Add(EventSink);
			}
			finally
			{
				if (bLockTaken)
					Monitor.Exit (this);
			}
		}

		/// <summary>
		/// Removes an event handler that is used to receive notifications when the event occurs.
		/// </summary>
		/// <param name="value">The event handler which is invoked when the event occurs.</param>
		public void remove_CurrencyRatesChanged(_ICQGCELGeneralEvents_CurrencyRatesChangedEventHandler value)
		{
			// Drops the first sink whose CurrencyRatesChanged delegate equals value. If nothing
			// matches, nothing happens.
			int				nCount, n;
			_ICQGCELGeneralEvents_SinkHelper	EventSink;

			try
			{
				Monitor.Enter(this);

				if(m_aEventSinkHelpers!=null) {
					nCount = m_aEventSinkHelpers.Count;

					for(n=0;n<nCount;n++) {
						EventSink = (_ICQGCELGeneralEvents_SinkHelper)(m_aEventSinkHelpers[n]);
						if ( (EventSink.m_CurrencyRatesChangedDelegate != null)&&(EventSink.m_CurrencyRatesChangedDelegate.Equals(value)) ) {
							m_aEventSinkHelpers.RemoveAt(n);
							m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);

							if(nCount <= 1) {
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					} //for
				} // if
			}
			finally
			{
				Monitor.Exit (this);
			}
		}

		///<summary>
		///Constructor
		///</summary>
		///<param name="container">object which should implement 
		///System.Runtime.InteropServices.ComTypes.IConnectionPointContainer interface</param>
		public _ICQGCELGeneralEvents_EventProvider(object container)
		{
			// The cast throws InvalidCastException if container does not implement
			// IConnectionPointContainer. No connection point is looked up until the first add.
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		public void Dispose()
		{
			GC.SuppressFinalize(this);
		}
	}
}
