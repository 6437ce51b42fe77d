/*
 * Declares a dual COM interface, callable through the vtable or through IDispatch, for a
 * collection of fields. Adding, getting and deleting a field all take a field number, and clearing
 * removes every field in one call. Item is reached by Index rather than by field number.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), Guid("E7EA5DD3-2218-4C0C-A33F-4A52E74693A3"), ComImport]
    public interface IClarityFields10
    {
        /// <summary>
        /// Data is passed as a BSTR, and the created field is returned as a COM interface.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        ClarityField10 Add([In] int FieldNumber, [In, MarshalAs(UnmanagedType.BStr)] string Data);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool DeleteField([In] int FieldNumber);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeleteAllFields();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ClarityField10 GetField([In] int FieldNumber);
        /// <summary>
        /// Takes an Index rather than a FieldNumber, at dispatch ID 2.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        ClarityField10 Item([In] int Index);
    }
}
