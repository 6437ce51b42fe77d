namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Managed event view of the DClarityXMLEvent10 source interface; adding or removing a handler
    /// goes to DClarityXMLEvent10_EventProvider, which advises the server's connection point.
    /// </summary>
    [ComEventInterface(typeof(DClarityXMLEvent10), typeof(DClarityXMLEvent10_EventProvider)), ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface DClarityXMLEvent10_Event
    {
        event DClarityXMLEvent10_HaveDisconnectedEventHandler HaveDisconnected;
    }
}
