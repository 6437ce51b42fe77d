/*
 * Declares a dispatch-only COM event interface that the COM source calls back with an integer
 * error code.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("4B113434-AE03-4083-9963-DB4CDB13902F"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface DClarityXMLEvent10
    {
        /// <summary>
        /// DispId 1 is the dispatch identifier the COM source uses to raise HaveDisconnected.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HaveDisconnected([In] int ErrorCode);
    }
}
