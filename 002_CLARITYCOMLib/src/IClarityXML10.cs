/*
 * Declares the managed view of a COM dual interface for a server that is driven by
 * number-addressed channels, pages, jobs and data stores. Every member is a runtime-supplied stub
 * (InternalCall with MethodCodeType.Runtime), so the CLR forwards each call to the underlying COM
 * object and no managed code runs here. Early-bound callers reach members through the vtable in
 * declaration order, while late-bound callers use the DispId numbers, so neither the member order
 * nor any DispId can change. No member sets PreserveSig, so each int result is the COM method's
 * retval output, and a failing HRESULT is raised as a COMException instead of being returned.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// The Guid is the interface IID used when the runtime queries the COM object. ComImport marks
    /// the type as defined by the COM type library, and FDual with FDispatchable means it derives
    /// from IDispatch and can be bound through either the vtable or IDispatch.
    /// </summary>
    [Guid("5299A73D-C656-4EF9-B5DA-2569F0E5B9F4"), ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IClarityXML10
    {
        /// <summary>
        /// The server's host name and port, set before Connect.
        /// </summary>
        [DispId(1)]
        string Hostname { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] get; [param: In, MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)] set; }
        /// <summary>
        /// The port is a separate 32-bit integer property with DispId 2, not part of the Hostname
        /// string; its get and put accessors share that one DispId, as the two halves of one COM
        /// property.
        /// </summary>
        [DispId(2)]
        int PortNumber { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] set; }
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int Connect();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        int Disconnect();
        /// <summary>
        /// DispId 5 is unused between Disconnect (4) and this member (6), and the gap must stay
        /// because late-bound clients look members up by number. UseAsTemplateDirectory is optional
        /// with a declared default of true, so a caller that passes only the path and name sends
        /// true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        int LoadJob([In, MarshalAs(UnmanagedType.BStr)] string JobPath, [In, MarshalAs(UnmanagedType.BStr)] string JobName, [In, Optional, DefaultParameterValue(true)] bool UseAsTemplateDirectory);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int Heartbeat();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        int SelectPage([In] int ChannelNum, [In] int PageNumber);
        /// <summary>
        /// TimeCode is an optional BSTR, so C# callers may call TransferPage(channel) and the
        /// marshaller sends the default from the attribute. DispIds 11 and 12 are unused between
        /// this member (10) and CreatePageFromTemplate (13).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        int TransferPage([In] int ChannelNum, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string TimeCode);
        /// <summary>
        /// Fields crosses as a COM interface pointer, so the argument must be a COM object
        /// implementing ClarityFields10 or a managed object the runtime can expose through a COM
        /// callable wrapper. The bool arguments here and elsewhere are marshalled as VARIANT_BOOL,
        /// the default for COM interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        int CreatePageFromTemplate([In] int BuildPageNumber, [In] int TemplatePageNumber, [In, MarshalAs(UnmanagedType.Interface)] ClarityFields10 Fields, [In] bool CreatePage);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)]
        int UpdateField([In] int PageNumber, [In, MarshalAs(UnmanagedType.Interface)] ClarityFields10 Fields, [In] bool CreatePage);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(15)]
        int WritePageImage([In] int PageNumber, [In, MarshalAs(UnmanagedType.BStr)] string ThumbImagePath, [In, MarshalAs(UnmanagedType.BStr)] string FullImagePath);
        /// <summary>
        /// DispIds are written in a mix of hex and decimal, but they are plain integers: 0x10 is
        /// 16, and 0x11 (17) is unused before SetDSK at 0x12 (18).
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int StopPage([In] int ChannelNumber);
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int SetDSK([In] int nChannelNumber, [In] DSKModes Mode);
        /// <summary>
        /// The decimal 20 equals 0x14, so 0x13 (19) is unused after SetDSK. The trigger here is a
        /// BSTR, while TriggerAnimationKey takes a TriggerKeys enum value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)]
        int TriggerAnimationChar([In] int ChannelNum, [In, MarshalAs(UnmanagedType.BStr)] string TriggerCharacter);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x15)]
        int TriggerAnimationKey([In] int ChannelNum, [In] TriggerKeys Key);
        /// <summary>
        /// Both arguments are optional, so SaveJob() compiles with no arguments and the declared
        /// defaults are sent.
        /// </summary>
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int SaveJob([In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string JobPath, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string JobName);
        /// <summary>
        /// The three out values are filled by the server. Out BSTRs are allocated on the COM side
        /// and freed by the marshaller after being copied into managed strings. ErrorCode has the
        /// same int type that IClarityXMLUtility10.TranslateErrorCode accepts.
        /// </summary>
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetLastError(out int ErrorCode, [MarshalAs(UnmanagedType.BStr)] out string ErrorString, [MarshalAs(UnmanagedType.BStr)] out string ErrorDetailString);
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetServerVersions([MarshalAs(UnmanagedType.BStr)] out string ServerVersion, [MarshalAs(UnmanagedType.BStr)] out string ProtocolVersion);
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetLastXMLData([MarshalAs(UnmanagedType.BStr)] out string LastXMLCommand, [MarshalAs(UnmanagedType.BStr)] out string LastXMLResponse);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1a)]
        int SetDataStoreAttributes([In] int DataStoreID, [In] DataStoreType Type, [In] int DefaultSpacing, [In] int DefaultSpeed);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1b)]
        int SetDataStoreSpeedChange([In] int DataStoreID, [In] int NewSpeed, [In, MarshalAs(UnmanagedType.BStr)] string TimeCode);
        /// <summary>
        /// ElementID is [In, Out] by ref, so the caller must initialise the variable before the
        /// call and reads the value the server writes back from that same variable afterwards.
        /// Fields crosses as a DataStoreFields10 interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1c)]
        int AddDataStoreElement([In] int DataStoreID, [In] DataStoreInsertPosition Position, [In] DataStoreElementControl Control, [In] DataStoreElementDisplay Display, [In] int Spacing, [In, MarshalAs(UnmanagedType.Interface)] DataStoreFields10 Fields, [In, Out] ref int ElementID);
        /// <summary>
        /// Unlike AddDataStoreElement, ElementID is passed by value here, so nothing is written
        /// back to the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1d)]
        int ModifyDataStoreElement([In] int DataStoreID, [In] int ElementID, [In] DataStoreElementControl Control, [In] DataStoreElementDisplay Display, [In] int Spacing, [In, MarshalAs(UnmanagedType.Interface)] DataStoreFields10 Fields);
        /// <summary>
        /// The decimal 30 equals 0x1e and sits between 0x1d and 0x1f.
        /// </summary>
        [DispId(30), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int DeleteDataStoreElement([In] int DataStoreID, [In] int ElementID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f)]
        int DeleteAllDataStoreElements([In] int DataStoreID);
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int NeedNewDataStoreData([In] int DataStoreID, [MarshalAs(UnmanagedType.BStr)] out string TimeCode);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x21)]
        int NextDataStoreElementOnScreen([In] int DataStoreID, out int ElementID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x22)]
        int AskChannelStatusAir([In] int ChannelNum, out ChannelStatus Status, out int Index, out ChannelType Type, [MarshalAs(UnmanagedType.BStr)] out string PageName);
        /// <summary>
        /// This has the same signature as AskChannelStatusAir, so the two members differ only in
        /// name and DispId (0x22 for Air, 0x23 for Preview); swapping the DispIds would silently
        /// route late-bound calls to the other member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x23)]
        int AskChannelStatusPreview([In] int ChannelNum, out ChannelStatus Status, out int Index, out ChannelType Type, [MarshalAs(UnmanagedType.BStr)] out string PageName);
        [DispId(0x24), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int AskChannelStatusFormat([In] int ChannelNum, out VideoFormat Format, out VideoAspect Aspect);
        /// <summary>
        /// Fields comes back as a runtime-callable wrapper around a COM object created on the
        /// server side. The caller holds that reference and may release it with
        /// Marshal.ReleaseComObject when it is no longer needed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x25)]
        int AskFieldInfo([In] int PageNumber, [MarshalAs(UnmanagedType.Interface)] out ClarityFields10 Fields);
        [DispId(0x26), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int SetPageName([In] int PageNumber, [In, MarshalAs(UnmanagedType.BStr)] string PageName);
        [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int SetPageTrigger([In] int PageNumber, [In] PageWaitMode PageWait, [In, MarshalAs(UnmanagedType.BStr)] string PageWaitDelay);
        /// <summary>
        /// The decimal 40 equals 0x28, which keeps the SetPage* members contiguous from 0x26 to
        /// 0x2a.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(40)]
        int SetPageTransition([In] int PageNumber, [In] TransitionType Type, [In, MarshalAs(UnmanagedType.BStr)] string Duration, [In] TransitionDirection Direction);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x29)]
        int SetPageTimecodes([In] int PageNumber, [In, MarshalAs(UnmanagedType.BStr)] string TimecodeIn, [In, MarshalAs(UnmanagedType.BStr)] string TimecodeOut, [In] TimecodeOutFlag Flag);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x2a)]
        int SetPageDuration([In] int PageNumber, [In, MarshalAs(UnmanagedType.BStr)] string PageDuration);
        /// <summary>
        /// Each AskPage* member mirrors a SetPage* member in the same order, with the set values as
        /// out parameters: name, trigger, transition, timecodes, then duration. Each Ask DispId is
        /// five above its Set partner; for example, AskPageName is 0x2b and SetPageName is 0x26.
        /// </summary>
        [DispId(0x2b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int AskPageName([In] int PageNumber, [MarshalAs(UnmanagedType.BStr)] out string PageName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x2c)]
        int AskPageTrigger([In] int PageNumber, out PageWaitMode PageWait, [MarshalAs(UnmanagedType.BStr)] out string PageWaitDelay);
        [DispId(0x2d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int AskPageTransition([In] int PageNumber, out TransitionType Type, [MarshalAs(UnmanagedType.BStr)] out string Duration, out TransitionDirection Direction);
        [DispId(0x2e), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int AskPageTimecodes([In] int PageNumber, [MarshalAs(UnmanagedType.BStr)] out string TimecodeIn, [MarshalAs(UnmanagedType.BStr)] out string TimecodeOut, out TimecodeOutFlag Flag);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x2f)]
        int AskPageDuration([In] int PageNumber, [MarshalAs(UnmanagedType.BStr)] out string PageDuration);
        /// <summary>
        /// JobPath and JobName are in/out BSTRs: the caller's strings are sent, and the marshaller
        /// replaces the variables with whatever the server writes back. NumPages and PageMode are
        /// output only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x30)]
        int AskJobInfo([In, Out, MarshalAs(UnmanagedType.BStr)] ref string JobPath, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string JobName, out int NumPages, out JobPageMode PageMode);
        [DispId(0x31), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int CopyJob([In, MarshalAs(UnmanagedType.BStr)] string SourceJobPath, [In, MarshalAs(UnmanagedType.BStr)] string SourceJobName, [In, MarshalAs(UnmanagedType.BStr)] string DestinationJobPath, [In, MarshalAs(UnmanagedType.BStr)] string DestinationJobName, [In] bool CopyAssociatedFiles, [In] AssociatedOverwriteMode OverwriteMode, [In] AssociatedMapMode MapMode, [In] bool CopyAssociatedClips);
        /// <summary>
        /// JobPages is marshalled as a SAFEARRAY in both directions, so the caller's Array variable
        /// is replaced by the array the server returns, whose element type and bounds come from
        /// that SAFEARRAY.
        /// </summary>
        [DispId(50), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int AskJobPages([In, Out] ref Array JobPages);
        /// <summary>
        /// After PageNumber and TrackNumber come seven flag-and-value pairs, each bool Set* placed
        /// directly before its value: name, type, continued, restart, loop, start-at and gain. That
        /// makes sixteen positional arguments, so their order must match the COM signature exactly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x33)]
        int SetPageAudioInfo([In] int PageNumber, [In] AudioTrackNumber TrackNumber, [In] bool SetClipName, [In, MarshalAs(UnmanagedType.BStr)] string ClipName, [In] bool SetClipType, [In] AudioClipType ClipType, [In] bool SetClipContinued, [In] bool ClipContinued, [In] bool SetClipRestart, [In] bool ClipRestart, [In] bool SetClipLoop, [In] bool ClipLoop, [In] bool SetClipStartAt, [In, MarshalAs(UnmanagedType.BStr)] string ClipStartAt, [In] bool SetClipGain, [In] int ClipGain);
        /// <summary>
        /// Returns the same seven values that SetPageAudioInfo takes, without the Set* flags.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x34)]
        int AskPageAudioInfo([In] int PageNumber, [In] AudioTrackNumber TrackNumber, [MarshalAs(UnmanagedType.BStr)] out string ClipName, out AudioClipType ClipType, out bool ClipContinued, out bool ClipRestart, out bool ClipLoop, [MarshalAs(UnmanagedType.BStr)] out string ClipStartAt, out int ClipGain);
        [DispId(0x35), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int SetUpdateJob([In, MarshalAs(UnmanagedType.BStr)] string JobPath, [In, MarshalAs(UnmanagedType.BStr)] string JobName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x36)]
        int DeletePage([In] int PageNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x37)]
        int DeletePageRange([In] int FirstPageNumber, [In] int LastPageNumber);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x38)]
        int MovePage([In] int SourcePageNumber, [In] int DestinationPageNumber);
        /// <summary>
        /// Unlike MovePage, this member takes a page count, and DeletePageRange takes a first and a
        /// last page number instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x39)]
        int MovePageRange([In] int SourcePageNumber, [In] int DestinationPageNumber, [In] int NumPages);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x3a)]
        int CopyPageElements([In] int DestinationPageNumber, [In, MarshalAs(UnmanagedType.Interface)] ClarityForegroundElements10 Elements);
        /// <summary>
        /// Elements comes back as the same ClarityForegroundElements10 interface type that
        /// CopyPageElements takes, so an object read from one page can be passed directly to
        /// CopyPageElements for another page.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x3b)]
        int AskPageElements([In] int PageNumber, [Out, MarshalAs(UnmanagedType.Interface)] out ClarityForegroundElements10 Elements);
    }
}
