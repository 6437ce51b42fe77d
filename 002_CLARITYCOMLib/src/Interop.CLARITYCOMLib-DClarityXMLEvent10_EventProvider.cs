using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CLARITYCOMLib{
//
// This wrapper class implements the DClarityXMLEvent10_EventProvider class.
//

internal sealed class DClarityXMLEvent10_EventProvider : DClarityXMLEvent10_Event, IDisposable
{
    //===========================================================
    // Methods.
    //===========================================================
    private void Init()
    {
        // Find the connection point.
		// The container is asked for the connection point of the event interface.
		Guid tmpGuid = typeof(DClarityXMLEvent10).GUID;
        m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out m_ConnectionPoint);

        // Create the sink helper array.
        m_aEventSinkHelpers = new ArrayList();
    }
    
    //===========================================================
    // DClarityXMLEvent10 Members.
    //===========================================================
    public void add_HaveDisconnected(DClarityXMLEvent10_HaveDisconnectedEventHandler handler)
    {
        // Monitor...
        System.Threading.Monitor.Enter(this);
        // The lock on this keeps Init from running twice and keeps the helper list and connection
        // point in step across threads.
        try
        {
            // Init the object.
            if (m_ConnectionPoint == null)
                Init();

            // Create the sink helper.
            DClarityXMLEvent10_SinkHelper tmpSinkHelper=new DClarityXMLEvent10_SinkHelper();
            int tmpCookie = 0;
            // Advise registers the sink with the COM source and returns a cookie, which Unadvise
            // needs later. If Advise throws, the helper is never added to the list.
            m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
            tmpSinkHelper.m_dwCookie = tmpCookie;
            tmpSinkHelper.m_HaveDisconnectedDelegate = handler;
            m_aEventSinkHelpers.Add(tmpSinkHelper);
        }
        finally
        {
            // Monitor...
            System.Threading.Monitor.Exit(this);
        } // finally.
    }
    
    
    //====================================================================
    //====================================================================
    public void remove_HaveDisconnected(DClarityXMLEvent10_HaveDisconnectedEventHandler handler)
    {
        // Monitor...
        System.Threading.Monitor.Enter(this);
        try
        {
            // Before the first add, or after the last remove, there is no sink to look for.
            if (m_aEventSinkHelpers == null)
                return;

            // Look for the sink.
            int aCount = m_aEventSinkHelpers.Count;
            for (int aEventSinkHelperIndex = 0; aEventSinkHelperIndex < aCount; aEventSinkHelperIndex++)
            {
                DClarityXMLEvent10_SinkHelper tmpSinkHelper = (DClarityXMLEvent10_SinkHelper)m_aEventSinkHelpers[aEventSinkHelperIndex];
                // Only the first matching helper is removed, so a handler added twice needs two
                // removes.
                if (tmpSinkHelper.m_HaveDisconnectedDelegate != null && tmpSinkHelper.m_HaveDisconnectedDelegate.Equals(handler) == true)
                {
                    // Remove the sink from the event sink helper array.
                    m_aEventSinkHelpers.RemoveAt(aEventSinkHelperIndex);

                    // Try to unadvise this event
                    m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);

                    // If this is the last helper then release the connection point
                    if (aCount == 1){
                        // aCount was taken before RemoveAt, so a value of 1 means the list is now
                        // empty. Nulling the fields makes the next add call Init again.
                        Marshal.ReleaseComObject(m_ConnectionPoint);
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                    }
                    // The list has just shrunk, so aCount is stale and the loop must stop here.
                    break;
                }
            }
        }
        finally
        {
            // Monitor...
            System.Threading.Monitor.Exit(this);
        } // finally.
    }


    event DClarityXMLEvent10_HaveDisconnectedEventHandler DClarityXMLEvent10_Event.HaveDisconnected
    {
        add { add_HaveDisconnected(value); }
        remove { remove_HaveDisconnected(value); }
    }

    //====================================================================
    //====================================================================
    public DClarityXMLEvent10_EventProvider(object pContainer)
    {
        // The connection point is looked up lazily on the first add, not here.
        m_ConnectionPointContainer = (UCOMIConnectionPointContainer)pContainer;
    }

    //====================================================================
    //====================================================================
    
    public void Dispose() 
    {
        // Unadvise the sinks still attached and release the connection point, as removing the
        // last handler does; a later add calls Init again.
        lock (this)
        {
            if (m_ConnectionPoint != null)
            {
                foreach (DClarityXMLEvent10_SinkHelper tmpSinkHelper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
        GC.SuppressFinalize(this);
    }

    //===========================================================
    // Variables.
    //===========================================================
	private UCOMIConnectionPointContainer m_ConnectionPointContainer;   // Connection point container.
	private ArrayList m_aEventSinkHelpers;          // Sink helper array.
	private UCOMIConnectionPoint m_ConnectionPoint;         // Connection point.
};
}
