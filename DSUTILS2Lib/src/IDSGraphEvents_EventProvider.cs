/*
 * Lets .NET delegates subscribe to COM graph events by wrapping a connection point. The connection
 * point is looked up only when a handler is added while none is held, and each added handler gets
 * its own sink helper registered through Advise. Removing a handler unadvises the first sink whose
 * delegate equals it, and releases the connection point once the list becomes empty. Add, remove
 * and Dispose all lock on the instance.
 */
namespace DSUTILS2Lib
{
  using System;
  using System.Runtime.InteropServices;
  using System.Runtime.InteropServices.ComTypes;
  using System.Collections;

  /// <summary>
  ///The IDSGraphEvents_EventProvider event provider class.
  /// </summary>
  internal sealed partial class IDSGraphEvents_EventProvider : IDSGraphEvents_Event, IDisposable
  { 
    private IConnectionPointContainer m_ConnectionPointContainer;
    private ArrayList m_aEventSinkHelpers;
    private IConnectionPoint m_ConnectionPoint;

    private void Init()
    {
      IConnectionPoint tmp;
      Guid tmpGuid = new Guid("d9ee6cc2-1502-4517-9d69-8a91bfc003f0");
      // Looks up the connection point for the event interface with this GUID on the container that
      // was passed to the constructor.
      m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tmp);
      m_ConnectionPoint = tmp;
      m_aEventSinkHelpers = new ArrayList();
    }

    public void add_OnGraphEvent(IDSGraphEvents_OnGraphEventEventHandler handler)
    {
      lock(this)
      {
        if(null == m_ConnectionPoint)
        {
          Init();
        }
        IDSGraphEvents_SinkHelper tmpSinkHelper = new IDSGraphEvents_SinkHelper();
        int cookie;
        m_ConnectionPoint.Advise(tmpSinkHelper, out cookie);
        // The cookie is stored on each sink so that remove and Dispose can unadvise exactly that
        // subscription.
        tmpSinkHelper.m_dwCookie = cookie;
        tmpSinkHelper.m_OnGraphEventDelegate = handler;
        m_aEventSinkHelpers.Add(tmpSinkHelper);
      }
    }
    public void remove_OnGraphEvent(IDSGraphEvents_OnGraphEventEventHandler handler)
    {
      lock(this)
      {
        if(null == m_aEventSinkHelpers)
        {
          return;
        }
        int count = m_aEventSinkHelpers.Count;
        for(int index = 0; index < count; index++)
        {
          IDSGraphEvents_SinkHelper tmpSinkHelper = (IDSGraphEvents_SinkHelper) m_aEventSinkHelpers[index];
          // If the same handler was added twice, each call removes only the first matching sink.
          if((null != tmpSinkHelper.m_OnGraphEventDelegate) && (tmpSinkHelper.m_OnGraphEventDelegate.Equals(handler)))
          {
            m_aEventSinkHelpers.RemoveAt(index);
            m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
            // count was read before RemoveAt, so 1 means the list is now empty; setting the fields
            // to null makes the next add call Init again.
            if(1 == count)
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

    public IDSGraphEvents_EventProvider(Object container)
    {
      // The cast throws if container lacks IConnectionPointContainer; the connection point itself
      // is looked up later.
      m_ConnectionPointContainer = (IConnectionPointContainer) container;
    }
    public void Dispose()
    {
      // Unadvises every sink and releases the connection point, as removing the last handler does.
      lock(this)
      {
        if(null != m_ConnectionPoint)
        {
          foreach(IDSGraphEvents_SinkHelper tmpSinkHelper in m_aEventSinkHelpers)
            m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
          Marshal.ReleaseComObject(m_ConnectionPoint);
          m_ConnectionPoint = null;
          m_aEventSinkHelpers = null;
        }
      }
      GC.SuppressFinalize(this);
    }
  }
}
