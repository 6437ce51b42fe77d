/*
 * Declares the creatable COM coclass for a collection of data store fields. Its methods have no
 * managed bodies, so each call goes through the runtime to the COM object. It implements both
 * IDataStoreFields10 and DataStoreFields10 with dispatch IDs 1, 2, 4, 5 and 6. Every field it
 * returns comes back as a COM interface pointer.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("A5D40833-41E8-4DFA-A7CE-ED602D6BBA83")]
    public class DataStoreFields10Class : IDataStoreFields10, DataStoreFields10
    {
        /// <summary>
        /// Data is passed as a BSTR, and the new field comes back as a COM interface.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public virtual extern DataStoreField10 Add([In] int Offset, [In, MarshalAs(UnmanagedType.BStr)] string Data);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        public virtual extern bool DeleteField([In] int Offset);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern void DeleteAllFields();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern DataStoreField10 GetField([In] int Offset);
        /// <summary>
        /// Item takes an Index, while the other calls take an Offset.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern DataStoreField10 Item([In] int Index);
    }
}
