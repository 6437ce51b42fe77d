/*
 * Declares a dual COM interface for a collection of foreground elements. Adding an element needs
 * both a page number and a layer number. Looking up or deleting one takes only the layer number.
 * Item is reached by Index.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("B8FD41FD-CB26-46E9-A729-BE6AC69FCC5A"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IClarityForegroundElements10
    {
        /// <summary>
        /// These dispatch IDs follow the same layout as the field collections: 1 Add, 2 Item, 4
        /// get, 5 delete, 6 delete all.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeleteAllElements();
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool DeleteElement([In] int LayerNumber);
        /// <summary>
        /// The new element comes back as a COM interface pointer to ClarityForegroundElement10.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        ClarityForegroundElement10 Add([In] int PageNumber, [In] int LayerNumber);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ClarityForegroundElement10 GetElement([In] int LayerNumber);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ClarityForegroundElement10 Item([In] int Index);
    }
}
