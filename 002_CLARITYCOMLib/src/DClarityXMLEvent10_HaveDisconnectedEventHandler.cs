/*
 * A delegate with the same signature as HaveDisconnected, so managed code can subscribe to that
 * COM event.
 */
namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void DClarityXMLEvent10_HaveDisconnectedEventHandler([In] int ErrorCode);
}
