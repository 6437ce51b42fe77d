/*
 * Declares two COM-imported coclasses whose extern members forward every call through the
 * runtime's COM interop to a server object created from the class GUID; neither class declares
 * fields, so all state lives in that server object. ClarityXML10Class holds Hostname and
 * PortNumber as server properties and exposes Connect, Disconnect and a long set of calls whose
 * parameters are named for jobs, pages, channels, data stores and audio, nearly all returning an
 * int. Values come back through out and ref parameters, and GetLastError, GetLastXMLData and
 * GetServerVersions read further strings the same way. ClarityXMLUtility10Class is a separate
 * object whose members turn values of the same types into text or build strings. The
 * HaveDisconnected event is raised from the server through the source interface named on
 * ClarityXML10Class.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CLARITYCOMLib {
    /// <summary>
    ///The coclass ClarityXML10Class serves as a wrapper for the default interface IClarityXML10 and also exposes the default events *defined in the type library*
    /// as CLR events.
    ///</summary>
    [Guid("54C6FECD-8105-4EF9-9F64-E76CA65E187A")]
    [ComSourceInterfaces("CLARITYCOMLib.DClarityXMLEvent10\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class ClarityXML10Class :
        /*Start: the default interface methods of the coclass*/
        IClarityXML10,
        ClarityXML10,
        /*End: the default interface methods of the coclass*/ 
        DClarityXMLEvent10_Event
    {

        /// <summary>
        /// Declared extern, so adding or removing a handler is carried out by the runtime's COM
        /// event support for the source interface listed in ComSourceInterfaces, whose string is a
        /// null-separated, null-terminated list with one entry.
        /// </summary>
        public virtual extern event DClarityXMLEvent10_HaveDisconnectedEventHandler HaveDisconnected;
        /// <summary>
        /// DispId values identify each member to late-bound IDispatch callers and must match the
        /// server's own numbering; the sequence skips numbers, so entries must not be renumbered to
        /// close the gaps.
        /// </summary>
        [DispId(1)]
        public extern virtual string Hostname {
            // Both accessors are InternalCall with no managed backing field, so every read and
            // write is a round trip to the COM object, with the string crossing as a BSTR.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set; }
        /// <summary>
        /// PortNumber has no MarshalAs, so it crosses as a plain 32-bit integer in both directions.
        /// </summary>
        [DispId(2)]
        public extern virtual int PortNumber {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set; }
        /// <remarks>
        ///Call "new ClarityXML10Class()" to get a new instance of ClarityXML10Class and expose the default interface IClarityXML10
        /// </remarks>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public extern virtual int Connect ();
        /// <summary>
        /// Connect and Disconnect take no arguments, so the only connection values this class lets
        /// a caller supply are the Hostname and PortNumber properties set on the same instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public extern virtual int Disconnect ();
        /// <summary>
        /// UseAsTemplateDirectory defaults to true; C# inserts that default at the call site at
        /// compile time, so a caller that omits it sends true whatever default the server itself
        /// declares.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public extern virtual int LoadJob (
            [In, MarshalAs(UnmanagedType.BStr)]
            string JobPath,
            [In, MarshalAs(UnmanagedType.BStr)]
            string JobName,
            [In]
            bool UseAsTemplateDirectory = true);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public extern virtual int Heartbeat ();
        /// <summary>
        /// Channel and page numbers go through as plain ints; the wrapper checks no ranges, so any
        /// bounds are enforced by the server and reported through the returned int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public extern virtual int SelectPage (
            [In]
            int ChannelNum,
            [In]
            int PageNumber);
        /// <summary>
        /// Omitting TimeCode sends the compile-time default declared here, converted to a BSTR like
        /// any other string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public extern virtual int TransferPage (
            [In]
            int ChannelNum,
            [In, MarshalAs(UnmanagedType.BStr)]
            string TimeCode = "");
        /// <summary>
        /// Fields is marshaled as a COM interface pointer to the object the caller holds; a null
        /// reference crosses as a null pointer, and the wrapper does not inspect the fields before
        /// sending them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public extern virtual int CreatePageFromTemplate (
            [In]
            int BuildPageNumber,
            [In]
            int TemplatePageNumber,
            [In, MarshalAs(UnmanagedType.Interface)]
            ClarityFields10 Fields,
            [In]
            bool CreatePage);
        /// <summary>
        /// Takes the same Fields and CreatePage parameters as CreatePageFromTemplate but addresses
        /// one existing page number instead of a build page plus a template page.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public extern virtual int UpdateField (
            [In]
            int PageNumber,
            [In, MarshalAs(UnmanagedType.Interface)]
            ClarityFields10 Fields,
            [In]
            bool CreatePage);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public extern virtual int WritePageImage (
            [In]
            int PageNumber,
            [In, MarshalAs(UnmanagedType.BStr)]
            string ThumbImagePath,
            [In, MarshalAs(UnmanagedType.BStr)]
            string FullImagePath);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public extern virtual int StopPage (
            [In]
            int ChannelNumber);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public extern virtual int SetDSK (
            [In]
            int nChannelNumber,
            [In]
            DSKModes Mode);
        /// <summary>
        /// Sends the trigger as a string; TriggerAnimationKey below sends a TriggerKeys value
        /// instead, on the same channel parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public extern virtual int TriggerAnimationChar (
            [In]
            int ChannelNum,
            [In, MarshalAs(UnmanagedType.BStr)]
            string TriggerCharacter);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        public extern virtual int TriggerAnimationKey (
            [In]
            int ChannelNum,
            [In]
            TriggerKeys Key);
        /// <summary>
        /// Both arguments carry compile-time defaults, so SaveJob() compiles and sends the two
        /// default strings declared here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public extern virtual int SaveJob (
            [In, MarshalAs(UnmanagedType.BStr)]
            string JobPath = "",
            [In, MarshalAs(UnmanagedType.BStr)]
            string JobName = "");
        /// <summary>
        /// All three values are written by the server; the interop marshaler converts each returned
        /// BSTR to a managed string and frees the native one, so callers receive ordinary strings
        /// with nothing to release.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        public extern virtual int GetLastError (
            out int ErrorCode,
            [MarshalAs(UnmanagedType.BStr)]
            out string ErrorString,
            [MarshalAs(UnmanagedType.BStr)]
            out string ErrorDetailString);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(24)]
        public extern virtual int GetServerVersions (
            [MarshalAs(UnmanagedType.BStr)]
            out string ServerVersion,
            [MarshalAs(UnmanagedType.BStr)]
            out string ProtocolVersion);
        /// <summary>
        /// Reads two server-produced strings back through out BSTRs in the same way as
        /// GetLastError; this wrapper keeps no copy of what was sent or received.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        public extern virtual int GetLastXMLData (
            [MarshalAs(UnmanagedType.BStr)]
            out string LastXMLCommand,
            [MarshalAs(UnmanagedType.BStr)]
            out string LastXMLResponse);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(26)]
        public extern virtual int SetDataStoreAttributes (
            [In]
            int DataStoreID,
            [In]
            DataStoreType Type,
            [In]
            int DefaultSpacing,
            [In]
            int DefaultSpeed);
        /// <summary>
        /// Unlike TransferPage, TimeCode has no default here, so every call must pass it
        /// explicitly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        public extern virtual int SetDataStoreSpeedChange (
            [In]
            int DataStoreID,
            [In]
            int NewSpeed,
            [In, MarshalAs(UnmanagedType.BStr)]
            string TimeCode);
        /// <summary>
        /// ElementID is ref and [In, Out]: the caller's value is sent to the server and whatever
        /// the server writes back replaces it, so the variable must be assigned before the call, as
        /// C# requires for ref.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        public extern virtual int AddDataStoreElement (
            [In]
            int DataStoreID,
            [In]
            DataStoreInsertPosition Position,
            [In]
            DataStoreElementControl Control,
            [In]
            DataStoreElementDisplay Display,
            [In]
            int Spacing,
            [In, MarshalAs(UnmanagedType.Interface)]
            DataStoreFields10 Fields,
            [In, Out]
            ref int ElementID);
        /// <summary>
        /// ElementID is passed by value here, unlike AddDataStoreElement, so nothing comes back
        /// through it; it only names the element to change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(29)]
        public extern virtual int ModifyDataStoreElement (
            [In]
            int DataStoreID,
            [In]
            int ElementID,
            [In]
            DataStoreElementControl Control,
            [In]
            DataStoreElementDisplay Display,
            [In]
            int Spacing,
            [In, MarshalAs(UnmanagedType.Interface)]
            DataStoreFields10 Fields);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public extern virtual int DeleteDataStoreElement (
            [In]
            int DataStoreID,
            [In]
            int ElementID);
        /// <summary>
        /// Takes only the store identifier, while DeleteDataStoreElement above also needs an
        /// ElementID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        public extern virtual int DeleteAllDataStoreElements (
            [In]
            int DataStoreID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public extern virtual int NeedNewDataStoreData (
            [In]
            int DataStoreID,
            [MarshalAs(UnmanagedType.BStr)]
            out string TimeCode);
        /// <summary>
        /// ElementID is out only: any value the caller held is not sent, and it is overwritten by
        /// the server's result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(33)]
        public extern virtual int NextDataStoreElementOnScreen (
            [In]
            int DataStoreID,
            out int ElementID);
        /// <summary>
        /// AskChannelStatusAir and AskChannelStatusPreview have identical signatures and differ
        /// only in DispId (34 against 35), so calling the wrong one still compiles but queries the
        /// other member on the server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(34)]
        public extern virtual int AskChannelStatusAir (
            [In]
            int ChannelNum,
            out ChannelStatus Status,
            out int Index,
            out ChannelType Type,
            [MarshalAs(UnmanagedType.BStr)]
            out string PageName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(35)]
        public extern virtual int AskChannelStatusPreview (
            [In]
            int ChannelNum,
            out ChannelStatus Status,
            out int Index,
            out ChannelType Type,
            [MarshalAs(UnmanagedType.BStr)]
            out string PageName);
        /// <summary>
        /// Format and Aspect come back as the same types that GetVideoFormatText and
        /// GetVideoAspectText in ClarityXMLUtility10Class accept, so these results can be turned to
        /// text by passing them straight in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(36)]
        public extern virtual int AskChannelStatusFormat (
            [In]
            int ChannelNum,
            out VideoFormat Format,
            out VideoAspect Aspect);
        /// <summary>
        /// The returned interface pointer is wrapped by the runtime in a callable wrapper; since
        /// UpdateField and CreatePageFromTemplate take the same ClarityFields10 type, the object
        /// read here can be handed back to them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37)]
        public extern virtual int AskFieldInfo (
            [In]
            int PageNumber,
            [MarshalAs(UnmanagedType.Interface)]
            out ClarityFields10 Fields);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(38)]
        public extern virtual int SetPageName (
            [In]
            int PageNumber,
            [In, MarshalAs(UnmanagedType.BStr)]
            string PageName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39)]
        public extern virtual int SetPageTrigger (
            [In]
            int PageNumber,
            [In]
            PageWaitMode PageWait,
            [In, MarshalAs(UnmanagedType.BStr)]
            string PageWaitDelay);
        /// <summary>
        /// Duration is a string rather than a number, so its format is whatever the server parses;
        /// the wrapper passes it through unchanged as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(40)]
        public extern virtual int SetPageTransition (
            [In]
            int PageNumber,
            [In]
            TransitionType Type,
            [In, MarshalAs(UnmanagedType.BStr)]
            string Duration,
            [In]
            TransitionDirection Direction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(41)]
        public extern virtual int SetPageTimecodes (
            [In]
            int PageNumber,
            [In, MarshalAs(UnmanagedType.BStr)]
            string TimecodeIn,
            [In, MarshalAs(UnmanagedType.BStr)]
            string TimecodeOut,
            [In]
            TimecodeOutFlag Flag);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(42)]
        public extern virtual int SetPageDuration (
            [In]
            int PageNumber,
            [In, MarshalAs(UnmanagedType.BStr)]
            string PageDuration);
        /// <summary>
        /// Each Ask member from here to AskPageDuration returns, through out parameters, the same
        /// types its Set counterpart above takes, so a value read here can be passed straight back
        /// to the matching Set call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(43)]
        public extern virtual int AskPageName (
            [In]
            int PageNumber,
            [MarshalAs(UnmanagedType.BStr)]
            out string PageName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(44)]
        public extern virtual int AskPageTrigger (
            [In]
            int PageNumber,
            out PageWaitMode PageWait,
            [MarshalAs(UnmanagedType.BStr)]
            out string PageWaitDelay);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(45)]
        public extern virtual int AskPageTransition (
            [In]
            int PageNumber,
            out TransitionType Type,
            [MarshalAs(UnmanagedType.BStr)]
            out string Duration,
            out TransitionDirection Direction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(46)]
        public extern virtual int AskPageTimecodes (
            [In]
            int PageNumber,
            [MarshalAs(UnmanagedType.BStr)]
            out string TimecodeIn,
            [MarshalAs(UnmanagedType.BStr)]
            out string TimecodeOut,
            out TimecodeOutFlag Flag);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(47)]
        public extern virtual int AskPageDuration (
            [In]
            int PageNumber,
            [MarshalAs(UnmanagedType.BStr)]
            out string PageDuration);
        /// <summary>
        /// JobPath and JobName are ref [In, Out] BSTRs: their current values are sent to the server
        /// and replaced by what it returns, so they must be assigned before the call and may differ
        /// afterwards; NumPages and PageMode are out only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(48)]
        public extern virtual int AskJobInfo (
            [In, Out, MarshalAs(UnmanagedType.BStr)]
            ref string JobPath,
            [In, Out, MarshalAs(UnmanagedType.BStr)]
            ref string JobName,
            out int NumPages,
            out JobPageMode PageMode);
        /// <summary>
        /// The arguments are matched by position, and neighbours share types (four strings, then
        /// two bools around two mode values), so swapping two of the same type still compiles;
        /// named arguments keep them straight.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(49)]
        public extern virtual int CopyJob (
            [In, MarshalAs(UnmanagedType.BStr)]
            string SourceJobPath,
            [In, MarshalAs(UnmanagedType.BStr)]
            string SourceJobName,
            [In, MarshalAs(UnmanagedType.BStr)]
            string DestinationJobPath,
            [In, MarshalAs(UnmanagedType.BStr)]
            string DestinationJobName,
            [In]
            bool CopyAssociatedFiles,
            [In]
            AssociatedOverwriteMode OverwriteMode,
            [In]
            AssociatedMapMode MapMode,
            [In]
            bool CopyAssociatedClips);
        /// <summary>
        /// The array travels by ref in both directions, so the server can hand back a different
        /// array from the one supplied; read JobPages after the call rather than keeping the
        /// original reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(50)]
        public extern virtual int AskJobPages (
            [In, Out]
            ref Array JobPages);
        /// <summary>
        /// After PageNumber and TrackNumber come seven pairs, each a bool named Set plus the
        /// setting followed by that setting's value (name, type, continued, restart, loop,
        /// start-at, gain); with so many adjacent bools, named arguments keep each flag beside its
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(51)]
        public extern virtual int SetPageAudioInfo (
            [In]
            int PageNumber,
            [In]
            AudioTrackNumber TrackNumber,
            [In]
            bool SetClipName,
            [In, MarshalAs(UnmanagedType.BStr)]
            string ClipName,
            [In]
            bool SetClipType,
            [In]
            AudioClipType ClipType,
            [In]
            bool SetClipContinued,
            [In]
            bool ClipContinued,
            [In]
            bool SetClipRestart,
            [In]
            bool ClipRestart,
            [In]
            bool SetClipLoop,
            [In]
            bool ClipLoop,
            [In]
            bool SetClipStartAt,
            [In, MarshalAs(UnmanagedType.BStr)]
            string ClipStartAt,
            [In]
            bool SetClipGain,
            [In]
            int ClipGain);
        /// <summary>
        /// Returns the seven settings from SetPageAudioInfo through out parameters in the same
        /// order, without the Set flags.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(52)]
        public extern virtual int AskPageAudioInfo (
            [In]
            int PageNumber,
            [In]
            AudioTrackNumber TrackNumber,
            [MarshalAs(UnmanagedType.BStr)]
            out string ClipName,
            out AudioClipType ClipType,
            out bool ClipContinued,
            out bool ClipRestart,
            out bool ClipLoop,
            [MarshalAs(UnmanagedType.BStr)]
            out string ClipStartAt,
            out int ClipGain);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        public extern virtual int SetUpdateJob (
            [In, MarshalAs(UnmanagedType.BStr)]
            string JobPath,
            [In, MarshalAs(UnmanagedType.BStr)]
            string JobName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(54)]
        public extern virtual int DeletePage (
            [In]
            int PageNumber);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(55)]
        public extern virtual int DeletePageRange (
            [In]
            int FirstPageNumber,
            [In]
            int LastPageNumber);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(56)]
        public extern virtual int MovePage (
            [In]
            int SourcePageNumber,
            [In]
            int DestinationPageNumber);
        /// <summary>
        /// By parameter names, MovePageRange takes a start page and a count while DeletePageRange
        /// takes first and last page numbers, so pages 5 to 7 are DeletePageRange(5, 7) but
        /// MovePageRange(5, destination, 3).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(57)]
        public extern virtual int MovePageRange (
            [In]
            int SourcePageNumber,
            [In]
            int DestinationPageNumber,
            [In]
            int NumPages);
        /// <summary>
        /// Elements is marshaled as an interface pointer; AskPageElements below returns the same
        /// ClarityForegroundElements10 type, so elements read from one page can be passed here for
        /// another.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(58)]
        public extern virtual int CopyPageElements (
            [In]
            int DestinationPageNumber,
            [In, MarshalAs(UnmanagedType.Interface)]
            ClarityForegroundElements10 Elements);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(59)]
        public extern virtual int AskPageElements (
            [In]
            int PageNumber,
            [MarshalAs(UnmanagedType.Interface)]
            out ClarityForegroundElements10 Elements);
    }
    
    /// <summary>
    ///The coclass ClarityXMLUtility10Class serves as a wrapper for the default interface ClarityXMLUtility10.
    ///</summary>
    [Guid("EFCF9146-30AE-4396-A50C-DB35206F30A9")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class ClarityXMLUtility10Class :
        /*Start: the default interface methods of the coclass*/
        IClarityXMLUtility10,
        ClarityXMLUtility10
        /*End: the default interface methods of the coclass*/
    {

        /// <remarks>
        ///Call "new ClarityXMLUtility10Class()" to get a new instance of ClarityXMLUtility10Class and expose the default interface ClarityXMLUtility10
        /// </remarks>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public extern virtual bool TranslateErrorCode (
            [In]
            int ErrorCode,
            [MarshalAs(UnmanagedType.BStr)]
            out string ErrorString);
        /// <summary>
        /// This and the other Get...Text members return the string directly as a BSTR result, while
        /// TranslateErrorCode above reports through a bool result and an out string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetChannelStatusText (
            [In]
            ChannelStatus Status);
        /// <summary>
        /// Takes the ChannelType that AskChannelStatusAir and AskChannelStatusPreview return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetChannelTypeText (
            [In]
            ChannelType Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetVideoFormatText (
            [In]
            VideoFormat Format);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetVideoAspectText (
            [In]
            VideoAspect Aspect);
        /// <summary>
        /// Builds and returns a string from a path and three layout values; nothing reaches a
        /// ClarityXML10Class instance unless the caller passes the result on.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string TextFieldLogoString (
            [In, MarshalAs(UnmanagedType.BStr)]
            string LogoPath,
            [In]
            LogoSize Size,
            [In]
            LogoFill Fill,
            [In]
            int Height);
        /// <summary>
        /// StartDelay and Duration default to 0 at the call site, so TextFieldCelString(path, mode)
        /// sends 0 for both.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string TextFieldCelString (
            [In, MarshalAs(UnmanagedType.BStr)]
            string CelPath,
            [In]
            CelPlayMode PlayMode,
            [In]
            int StartDelay = 0,
            [In]
            int Duration = 0);
        /// <summary>
        /// Takes a ForegroundElementType, which this document's shown calls neither return nor
        /// accept; the value comes from elsewhere.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetForegroundElementTypeText (
            [In]
            ForegroundElementType Type);
        /// <summary>
        /// Takes the AudioTrackNumber used by SetPageAudioInfo and AskPageAudioInfo.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetAudioTrackNumberText (
            [In]
            AudioTrackNumber Track);
        /// <summary>
        /// Takes the AudioClipType that AskPageAudioInfo returns through its ClipType out
        /// parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetAudioClipTypeText (
            [In]
            AudioClipType Type);
    }
}
