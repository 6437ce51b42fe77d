/*
 * Declares the managed side of a COM component's data-store field collection and the enumerations
 * it exchanges, so .NET code can call into that component. IDataStoreFields10 is marked ComImport,
 * so its methods have no managed body: the runtime forwards calls to the COM server and marshals
 * the arguments and results. Each enum's numeric values, not its names, are what cross the
 * boundary, so they must keep matching the server's integers.
 */
namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// IDataStoreFields10 Interface
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    [System.Runtime.InteropServices.GuidAttribute("1C054A3C-387D-41D2-B0D2-010B630FFC16")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IDataStoreFields10
    {
        
        /// <summary>
        /// The runtime forwards this call to the COM server. Data is passed as a BSTR, and the
        /// returned DataStoreField10 comes back as a COM interface pointer that the runtime wraps.
        /// Because the interface is dual and dispatchable, late-bound clients reach this same
        /// method through DispId 1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        CLARITYCOMLib.DataStoreField10 Add([System.Runtime.InteropServices.InAttribute()] int Offset, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data);
        
        /// <summary>
        /// Takes an Index, while GetField and DeleteField take an Offset. The shown code does not
        /// relate the two, so do not pass one where the other is expected.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        CLARITYCOMLib.DataStoreField10 Item([System.Runtime.InteropServices.InAttribute()] int Index);
        
        /// <summary>
        /// Late-bound callers invoke methods by DispId. Changing a DispIdAttribute therefore breaks
        /// dispatch even when the method name stays the same.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        CLARITYCOMLib.DataStoreField10 GetField([System.Runtime.InteropServices.InAttribute()] int Offset);
        
        /// <summary>
        /// With no MarshalAs attribute, the bool result uses the default COM-interop marshaling,
        /// which is a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        bool DeleteField([System.Runtime.InteropServices.InAttribute()] int Offset);
        
        /// <summary>
        /// Takes no arguments. To remove a single field, use DeleteField with its Offset instead.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void DeleteAllFields();
    }
    
    /// <summary>
    /// JobModeEdit_Prog is 0, so a default-initialized JobPageMode reads as that mode rather than
    /// as an unset value.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("07E7E8D7-42F1-4D8E-B7C9-3B052DD8B1C5")]
    public enum JobPageMode
    {
        
        JobModeEdit_Prog = 0,
        
        JobModeTimecode_Subtitle = 1,
        
        JobModeInternalTimecode = 2,
        
        JobModeTimeline = 3,
        
        JobModeStills = 4,
        
        JobModeCollageEd = 5,
        
        JobModeDualChannel = 6,
    }
    
    /// <summary>
    /// LogoFillDefault is 0, so default(LogoFill) already equals the named default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("3179C555-6580-4F27-BBC3-73EBE60FD924")]
    public enum LogoFill
    {
        
        LogoFillDefault = 0,
        
        LogoSolidFill = 1,
        
        LogoCutoutFill = 2,
        
        LogoMatteFill = 3,
    }
    
    /// <summary>
    /// LogoSizeDefault is 0, so a zero-initialized LogoSize is the default size.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("7ABD6BB1-6D99-4250-A3C5-2FA0C1165B4B")]
    public enum LogoSize
    {
        
        LogoSizeDefault = 0,
        
        LogoFixedSize = 1,
        
        LogoStyleSize = 2,
    }
    
    /// <summary>
    /// PageWaitNotSet is 0, so an unassigned field of this type reads as not set.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("D63C3ECD-BA74-45AF-803F-FD56B02C309E")]
    public enum PageWaitMode
    {
        
        PageWaitNotSet = 0,
        
        PageWait = 1,
        
        PageNoWait = 2,
        
        /// <summary>
        /// The cx-prefixed members share the same integer space as the Page members and are sent as
        /// 3 and 4.
        /// </summary>
        cxTime = 3,
        
        cxCycles = 4,
    }
    
    /// <summary>
    /// TimecodeOutNotSet is 0, which keeps the unset state separate from both explicit choices, 1
    /// and 2.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F1648280-0BEA-44F5-A24F-3D67DE63F4DB")]
    public enum TimecodeOutFlag
    {
        
        TimecodeOutNotSet = 0,
        
        UseTimecodeOut = 1,
        
        DontUseTimecodeOut = 2,
    }
    
    /// <summary>
    /// TransitionDirectionNotSet is 0, so default(TransitionDirection) means no direction.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("BA6038F2-76EC-4214-BF1E-1E9175C0EA4C")]
    public enum TransitionDirection
    {
        
        TransitionDirectionNotSet = 0,
        
        TransitionDirectionLeft = 1,
        
        TransitionDirectionRight = 2,
        
        TransitionDirectionUp = 3,
        
        TransitionDirectionDown = 4,
        
        TransitionDirectionIn = 5,
        
        TransitionDirectionOut = 6,
    }
    
    /// <summary>
    /// Values run from 0 to 10 with no gaps, and 0 is the not-set state.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("775B8156-B842-47C5-B47D-C0F28679E456")]
    public enum TransitionType
    {
        
        TransitionTypeNotSet = 0,
        
        TransitionTypeCut = 1,
        
        TransitionTypeFade = 2,
        
        TransitionTypeReveal = 3,
        
        TransitionTypePush = 4,
        
        TransitionTypeSlideOn = 5,
        
        TransitionTypeSlideOff = 6,
        
        TransitionTypeBox = 7,
        
        TransitionTypeTurnOn = 8,
        
        TransitionTypeTurnOff = 9,
        
        TransitionTypeSqueezeback = 10,
    }
    
    /// <summary>
    /// Values follow position: KeyTake is 0 and KeySpace is 1, so function key Fn maps to n + 1.
    /// For example, F1 is 2 and F8 is 9.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("353805D5-1AA1-4BBB-A757-ECBDB998BA65")]
    public enum TriggerKeys
    {
        
        KeyTake = 0,
        
        KeySpace = 1,
        
        KeyF1 = 2,
        
        KeyF2 = 3,
        
        KeyF3 = 4,
        
        KeyF4 = 5,
        
        KeyF5 = 6,
        
        KeyF6 = 7,
        
        KeyF7 = 8,
        
        KeyF8 = 9,
    }
    
    /// <summary>
    /// VideoAspect4_3 is 0, so a default-initialized VideoAspect reads as 4:3 rather than as unset.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("8B5E8851-0191-4358-B158-41671839B33D")]
    public enum VideoAspect
    {
        
        VideoAspect4_3 = 0,
        
        VideoAspect16_9 = 1,
        
        VideoAspect14_9 = 2,
    }
    
    /// <summary>
    /// The members cover 0 to 10 with no gaps, and 0 is VideoFormat625. There is no not-set member,
    /// so a zero value always names a real format.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("C4A4EC5A-BCC0-4F08-BB03-CAA92901DB65")]
    public enum VideoFormat
    {
        
        VideoFormat625 = 0,
        
        VideoFormat525 = 1,
        
        VideoFormat720P_60 = 2,
        
        VideoFormat1080P_24 = 3,
        
        VideoFormat1080P_25 = 4,
        
        VideoFormat1080P_30 = 5,
        
        VideoFormat1080I_50 = 6,
        
        VideoFormat1080I_60 = 7,
        
        VideoFormat1080PSF_24 = 8,
        
        VideoFormat1080PSF_25 = 9,
        
        VideoFormat1080PSF_30 = 10,
    }
}
