namespace QUAREVIA
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;
	
	internal sealed partial class _ICQGCELEvents_EventProvider : _ICQGCELEvents_Event, IDisposable
	{
		/// <summary>
		/// Every handler added to any event of this provider gets its own sink helper, advised on
		/// one shared connection point. The connection point and the sink list exist only while at
		/// least one handler of any event is attached.
		/// </summary>
		public event _ICQGCELEvents_SubMinuteBarsRemovedEventHandler SubMinuteBarsRemoved
		{
			// Synchronized on an instance accessor locks this provider object. Every add and
			// remove of every event here takes that same lock, so the connection point and the
			// sink list are never changed by two threads at once.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				// There is one Advise per handler, each with its own sink and cookie. With three
				// handlers on this event, the component holds three connections and calls each
				// sink on its own.
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				// The cookie is kept on the sink because remove hands exactly this value back to
				// Unadvise.
				oSink.m_dwCookie = cookie;
				oSink.m_SubMinuteBarsRemovedDelegate = value;
				// The list is never created here, so this relies on Init having set up
				// m_aEventSinkHelpers along with the connection point. The sink is listed only
				// after Advise returns, so a throwing Advise leaves no entry for remove to
				// unadvise.
				m_aEventSinkHelpers.Add(oSink);
			}
			
			// This takes the same instance lock as every add, so a remove never sees a half-built
			// sink.
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				// This is null before the first add and after the last remove. Removing then, or
				// removing a handler that was never added, changes nothing and raises no error.
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					// count is fixed before the loop and is not refreshed after RemoveAt. That
					// holds only because the loop breaks right after a removal. For example, with
					// 3 sinks and a match at index 1, the list shrinks to 2 and the loop exits
					// before index 2 is read.
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						// Each helper carries only the delegate of the event it was added for.
						// Helpers created by other events have this field null and are passed
						// over.
						if (sinkHelper.m_SubMinuteBarsRemovedDelegate != null)
						{
							// Delegate Equals compares target and method, so a newly built
							// delegate for the same method on the same object still matches the
							// one that was added.
							if (sinkHelper.m_SubMinuteBarsRemovedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									// count was read before RemoveAt and covers the handlers of
									// all events, so count == 1 means the list is now empty of
									// every kind of handler. The connection point is then released
									// and both fields are nulled, so the next add of any event
									// runs Init again. While handlers of other events remain,
									// nothing is released.
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								// Stopping at the first match means one remove undoes one add. If
								// the same handler was added twice, the earlier entry in list
								// order goes first and the later one stays advised.
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// InstrumentResolved follows the same scheme; its helper holds only
		/// m_InstrumentResolvedDelegate.
		/// </summary>
		public event _ICQGCELEvents_InstrumentResolvedEventHandler InstrumentResolved
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_InstrumentResolvedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_InstrumentResolvedDelegate != null)
						{
							if (sinkHelper.m_InstrumentResolvedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									// As above, release happens only when this removal empties the
									// list shared by all events.
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// StrategyQuoteRequestResolved follows the same scheme; its helper holds only
		/// m_StrategyQuoteRequestResolvedDelegate.
		/// </summary>
		public event _ICQGCELEvents_StrategyQuoteRequestResolvedEventHandler StrategyQuoteRequestResolved
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_StrategyQuoteRequestResolvedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_StrategyQuoteRequestResolvedDelegate != null)
						{
							if (sinkHelper.m_StrategyQuoteRequestResolvedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Obsolete104 keeps the same add and remove rules as the other events and shares their
		/// list and connection point.
		/// </summary>
		public event _ICQGCELEvents_Obsolete104EventHandler Obsolete104
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_Obsolete104Delegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_Obsolete104Delegate != null)
						{
							if (sinkHelper.m_Obsolete104Delegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Obsolete105 keeps the same add and remove rules as the other events and shares their
		/// list and connection point.
		/// </summary>
		public event _ICQGCELEvents_Obsolete105EventHandler Obsolete105
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_Obsolete105Delegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_Obsolete105Delegate != null)
						{
							if (sinkHelper.m_Obsolete105Delegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Obsolete106 keeps the same add and remove rules as the other events and shares their
		/// list and connection point.
		/// </summary>
		public event _ICQGCELEvents_Obsolete106EventHandler Obsolete106
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_Obsolete106Delegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_Obsolete106Delegate != null)
						{
							if (sinkHelper.m_Obsolete106Delegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Obsolete107 keeps the same add and remove rules as the other events and shares their
		/// list and connection point.
		/// </summary>
		public event _ICQGCELEvents_Obsolete107EventHandler Obsolete107
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_Obsolete107Delegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_Obsolete107Delegate != null)
						{
							if (sinkHelper.m_Obsolete107Delegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// Obsolete108 keeps the same add and remove rules as the other events and shares their
		/// list and connection point.
		/// </summary>
		public event _ICQGCELEvents_Obsolete108EventHandler Obsolete108
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_Obsolete108Delegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_Obsolete108Delegate != null)
						{
							if (sinkHelper.m_Obsolete108Delegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// RenkoBarsResolved follows the same scheme; its helper holds only
		/// m_RenkoBarsResolvedDelegate.
		/// </summary>
		public event _ICQGCELEvents_RenkoBarsResolvedEventHandler RenkoBarsResolved
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_RenkoBarsResolvedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_RenkoBarsResolvedDelegate != null)
						{
							if (sinkHelper.m_RenkoBarsResolvedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// RenkoBarsAdded follows the same scheme; its helper holds only m_RenkoBarsAddedDelegate.
		/// </summary>
		public event _ICQGCELEvents_RenkoBarsAddedEventHandler RenkoBarsAdded
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_RenkoBarsAddedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_RenkoBarsAddedDelegate != null)
						{
							if (sinkHelper.m_RenkoBarsAddedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// RenkoBarsUpdated follows the same scheme; its helper holds only
		/// m_RenkoBarsUpdatedDelegate.
		/// </summary>
		public event _ICQGCELEvents_RenkoBarsUpdatedEventHandler RenkoBarsUpdated
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_RenkoBarsUpdatedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_RenkoBarsUpdatedDelegate != null)
						{
							if (sinkHelper.m_RenkoBarsUpdatedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// RenkoBarsInserted follows the same scheme; its helper holds only
		/// m_RenkoBarsInsertedDelegate.
		/// </summary>
		public event _ICQGCELEvents_RenkoBarsInsertedEventHandler RenkoBarsInserted
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_RenkoBarsInsertedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_RenkoBarsInsertedDelegate != null)
						{
							if (sinkHelper.m_RenkoBarsInsertedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// RenkoBarsRemoved follows the same scheme; its helper holds only
		/// m_RenkoBarsRemovedDelegate.
		/// </summary>
		public event _ICQGCELEvents_RenkoBarsRemovedEventHandler RenkoBarsRemoved
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_RenkoBarsRemovedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_RenkoBarsRemovedDelegate != null)
						{
							if (sinkHelper.m_RenkoBarsRemovedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// RangeBarsResolved follows the same scheme; its helper holds only
		/// m_RangeBarsResolvedDelegate.
		/// </summary>
		public event _ICQGCELEvents_RangeBarsResolvedEventHandler RangeBarsResolved
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_RangeBarsResolvedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_RangeBarsResolvedDelegate != null)
						{
							if (sinkHelper.m_RangeBarsResolvedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// RangeBarsAdded follows the same scheme; its helper holds only m_RangeBarsAddedDelegate.
		/// </summary>
		public event _ICQGCELEvents_RangeBarsAddedEventHandler RangeBarsAdded
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_RangeBarsAddedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_RangeBarsAddedDelegate != null)
						{
							if (sinkHelper.m_RangeBarsAddedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// RangeBarsUpdated follows the same scheme; its helper holds only
		/// m_RangeBarsUpdatedDelegate.
		/// </summary>
		public event _ICQGCELEvents_RangeBarsUpdatedEventHandler RangeBarsUpdated
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				_ICQGCELEvents_SinkHelper oSink;
				int cookie;
				
				// if this is the first connection, do initialization
				if (m_ConnectionPoint == null)
					Init();
					
				// advise the event sink
				oSink = new _ICQGCELEvents_SinkHelper();
				cookie = 0;
				m_ConnectionPoint.Advise(oSink, out cookie);
				
				oSink.m_dwCookie = cookie;
				oSink.m_RangeBarsUpdatedDelegate = value;
				m_aEventSinkHelpers.Add(oSink);
			}
			
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				int index, count;
				_ICQGCELEvents_SinkHelper sinkHelper;
				
				if (m_aEventSinkHelpers != null)
				{
					// find the matching sink dispenser
					count = m_aEventSinkHelpers.Count;
					// The loop bound stays valid only because of the break after RemoveAt, as in
					// the other events.
					for (index = 0; index < count; index++)
					{
						sinkHelper = (_ICQGCELEvents_SinkHelper)(m_aEventSinkHelpers[index]);
						
						if (sinkHelper.m_RangeBarsUpdatedDelegate != null)
						{
							if (sinkHelper.m_RangeBarsUpdatedDelegate.Equals(value))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								
								// unadvise the event sink
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								
								// if this is where the sink helpers ultimately need to be deleted, do that here
								if (count == 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									// Nulling the field makes the next add go through Init rather
									// than reuse the released connection point.
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
						}
					}
				}
			}
		}
	}
}
