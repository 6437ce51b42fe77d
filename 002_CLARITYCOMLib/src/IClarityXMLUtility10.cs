/*
 * Declares a second COM dual interface of helper calls. Most take one enum value and return text,
 * one turns an error code into text, and two return strings built from a logo or cel path. As with
 * IClarityXML10, its members are runtime stubs forwarded to the COM object, and DispIds 1 to 10
 * must stay fixed.
 */
namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual), ComImport, Guid("30E21169-E915-4F31-987A-F27A39DAFCBC")]
    public interface IClarityXMLUtility10
    {
        /// <summary>
        /// This member's retval is a bool rather than an int, and the text comes back through an
        /// out BSTR.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool TranslateErrorCode([In] int ErrorCode, [MarshalAs(UnmanagedType.BStr)] out string ErrorString);
        /// <summary>
        /// GetChannelStatusText and GetChannelTypeText accept the Status and Type values returned
        /// by AskChannelStatusAir and AskChannelStatusPreview.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetChannelStatusText([In] ChannelStatus Status);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetChannelTypeText([In] ChannelType Type);
        /// <summary>
        /// This and GetVideoAspectText accept the two outputs of AskChannelStatusFormat.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetVideoFormatText([In] VideoFormat Format);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GetVideoAspectText([In] VideoAspect Aspect);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string TextFieldLogoString([In, MarshalAs(UnmanagedType.BStr)] string LogoPath, [In] LogoSize Size, [In] LogoFill Fill, [In] int Height);
        /// <summary>
        /// StartDelay and Duration are optional with a declared default of 0, so a call with only
        /// the path and play mode sends 0 for both.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string TextFieldCelString([In, MarshalAs(UnmanagedType.BStr)] string CelPath, [In] CelPlayMode PlayMode, [In, Optional, DefaultParameterValue(0)] int StartDelay, [In, Optional, DefaultParameterValue(0)] int Duration);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetForegroundElementTypeText([In] ForegroundElementType Type);
        /// <summary>
        /// This and GetAudioClipTypeText take the same enum types used by SetPageAudioInfo and
        /// AskPageAudioInfo.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAudioTrackNumberText([In] AudioTrackNumber Track);
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)]
        string GetAudioClipTypeText([In] AudioClipType Type);
    }
}
