/*
 * Connects the COM connection point for an overlay object's events to .NET delegates for OnFrame,
 * OnEndOfClip, OnTransitionDone and OnFlashCallback. The constructor only stores the container,
 * and Init creates the connection point and sink list on the first add. Each add creates its own
 * sink helper, advises it and keeps its cookie, so there is one sink per registered handler. Each
 * remove unadvises the first sink holding an equal delegate, and when that was the only sink it
 * releases the connection point so the next add starts over. All add, remove and Dispose calls
 * lock on the instance.
 */
namespace MLFLASHOVERLAYLib
{
	using System;
	using System.Collections;
	using System.Threading;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;

	internal sealed partial class IMLFlashOverlayEvents_EventProvider : IMLFlashOverlayEvents_Event, IDisposable
	{
		/// <summary>
		/// Cast from the constructor's argument; used only by Init to look up the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per registered handler, in add order; null until Init runs and
		/// again after the last sink is removed or Dispose runs.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Non-null exactly while sinks may be advised; the add methods test it to decide whether
		/// Init must run.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs under the caller's lock and must finish before any Advise, since it sets both the
		/// connection point and a fresh, empty sink list.
		/// </summary>
		private void Init()
		{
			IConnectionPoint ucomiConnectionPoint;
			Guid guid = new Guid(new byte[]
			{
				29, 
				50, 
				166, 
				177, 
				7, 
				78, 
				49, 
				70, 
				145, 
				247, 
				237, 
				39, 
				87, 
				151, 
				124, 
				218
			});
			// The GUID above selects which event interface's connection point the container
			// returns.
			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out ucomiConnectionPoint);
			this.m_ConnectionPoint = ucomiConnectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		///	Adds an event handler for OnFrame.
		/// </summary>

		public void add_OnFrame(IMLFlashOverlayEvents_OnFrameEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// True on first use and again after the last handler was removed or Dispose ran,
				// so the connection point is looked up again.
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IMLFlashOverlayEvents_SinkHelper eventSink_Helper = new IMLFlashOverlayEvents_SinkHelper();
				int pdwCookie;
				// Advise returns a cookie, stored on the sink because Unadvise needs it later.
				this.m_ConnectionPoint.Advise(eventSink_Helper, out pdwCookie);
				eventSink_Helper.m_dwCookie = pdwCookie;
				// Only the OnFrame field is set on this sink, and remove_OnFrame finds the sink by
				// comparing this field.
				eventSink_Helper.m_OnFrameDelegate = handler;
				this.m_aEventSinkHelpers.Add(eventSink_Helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		///	Removes an event handler from OnFrame.
		/// </summary>

		public void remove_OnFrame(IMLFlashOverlayEvents_OnFrameEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// Null before any add or after the last removal, in which case removing does
				// nothing.
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					// The count is read before RemoveAt, and the break right after removal stops
					// the loop from indexing past the shorter list.
					for (int i = 0; i < count; i++)
					{
						IMLFlashOverlayEvents_SinkHelper eventSink_Helper = (IMLFlashOverlayEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						// Only the first equal delegate is removed per call; adding h twice makes
						// two sinks, so it takes two removes of h to release the connection point.
						if (eventSink_Helper.m_OnFrameDelegate != null && eventSink_Helper.m_OnFrameDelegate.Equals(handler))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(eventSink_Helper.m_dwCookie);
							// Count is the size before RemoveAt, so 1 means the list is now empty
							// and the connection point is released.
							if (count == 1)
							{
								Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		///	Adds an event handler for OnEndOfClip.
		/// </summary>

		public void add_OnEndOfClip(IMLFlashOverlayEvents_OnEndOfClipEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// Same lazy Init as add_OnFrame, shared across all four events.
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IMLFlashOverlayEvents_SinkHelper eventSink_Helper = new IMLFlashOverlayEvents_SinkHelper();
				int pdwCookie;
				this.m_ConnectionPoint.Advise(eventSink_Helper, out pdwCookie);
				eventSink_Helper.m_dwCookie = pdwCookie;
				// This sink carries only the OnEndOfClip delegate.
				eventSink_Helper.m_OnEndOfClipDelegate = handler;
				this.m_aEventSinkHelpers.Add(eventSink_Helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		///	Removes an event handler from OnEndOfClip.
		/// </summary>

		public void remove_OnEndOfClip(IMLFlashOverlayEvents_OnEndOfClipEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IMLFlashOverlayEvents_SinkHelper eventSink_Helper = (IMLFlashOverlayEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						// A sink added for another event is skipped here unless its OnEndOfClip
						// field holds an equal delegate.
						if (eventSink_Helper.m_OnEndOfClipDelegate != null && eventSink_Helper.m_OnEndOfClipDelegate.Equals(handler))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(eventSink_Helper.m_dwCookie);
							// Releasing here resets the provider for every event, because all
							// events share one connection point.
							if (count == 1)
							{
								Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		///	Adds an event handler for OnTransitionDone.
		/// </summary>

		public void add_OnTransitionDone(IMLFlashOverlayEvents_OnTransitionDoneEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IMLFlashOverlayEvents_SinkHelper eventSink_Helper = new IMLFlashOverlayEvents_SinkHelper();
				int pdwCookie;
				this.m_ConnectionPoint.Advise(eventSink_Helper, out pdwCookie);
				eventSink_Helper.m_dwCookie = pdwCookie;
				// This sink carries only the OnTransitionDone delegate.
				eventSink_Helper.m_OnTransitionDoneDelegate = handler;
				this.m_aEventSinkHelpers.Add(eventSink_Helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		///	Removes an event handler from OnTransitionDone.
		/// </summary>

		public void remove_OnTransitionDone(IMLFlashOverlayEvents_OnTransitionDoneEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IMLFlashOverlayEvents_SinkHelper eventSink_Helper = (IMLFlashOverlayEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						// Matches on the OnTransitionDone field alone; the first equal one wins.
						if (eventSink_Helper.m_OnTransitionDoneDelegate != null && eventSink_Helper.m_OnTransitionDoneDelegate.Equals(handler))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(eventSink_Helper.m_dwCookie);
							if (count == 1)
							{
								Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		///	Adds an event handler for OnFlashCallback.
		/// </summary>

		public void add_OnFlashCallback(IMLFlashOverlayEvents_OnFlashCallbackEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_ConnectionPoint == null)
				{
					this.Init();
				}
				IMLFlashOverlayEvents_SinkHelper eventSink_Helper = new IMLFlashOverlayEvents_SinkHelper();
				int pdwCookie;
				this.m_ConnectionPoint.Advise(eventSink_Helper, out pdwCookie);
				eventSink_Helper.m_dwCookie = pdwCookie;
				// This sink carries only the OnFlashCallback delegate.
				eventSink_Helper.m_OnFlashCallbackDelegate = handler;
				this.m_aEventSinkHelpers.Add(eventSink_Helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		///	Removes an event handler from OnFlashCallback.
		/// </summary>

		public void remove_OnFlashCallback(IMLFlashOverlayEvents_OnFlashCallbackEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (this.m_aEventSinkHelpers != null)
				{
					int count = this.m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						IMLFlashOverlayEvents_SinkHelper eventSink_Helper = (IMLFlashOverlayEvents_SinkHelper)this.m_aEventSinkHelpers[i];
						// Matches on the OnFlashCallback field alone; the first equal one wins.
						if (eventSink_Helper.m_OnFlashCallbackDelegate != null && eventSink_Helper.m_OnFlashCallbackDelegate.Equals(handler))
						{
							this.m_aEventSinkHelpers.RemoveAt(i);
							this.m_ConnectionPoint.Unadvise(eventSink_Helper.m_dwCookie);
							if (count == 1)
							{
								Marshal.ReleaseComObject(this.m_ConnectionPoint);
								this.m_ConnectionPoint = null;
								this.m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Casting here fails if the object does not implement IConnectionPointContainer; no COM
		/// call is made until the first add.
		/// </summary>
		public IMLFlashOverlayEvents_EventProvider(object container)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}

		public void Dispose()
		{
			// Unadvises every sink and releases the connection point, as removing the last handler does.
			Monitor.Enter(this);
			try
			{
				// Nothing was advised if Init never ran or the last handler was already removed,
				// so a second Dispose does nothing.
				if (this.m_ConnectionPoint != null)
				{
					foreach (IMLFlashOverlayEvents_SinkHelper eventSink_Helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(eventSink_Helper.m_dwCookie);
					}
					Marshal.ReleaseComObject(this.m_ConnectionPoint);
					this.m_ConnectionPoint = null;
					this.m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
			// Called outside the lock and after cleanup, so the object is never finalized after an
			// explicit Dispose.
			GC.SuppressFinalize(this);
		}
	}
}
