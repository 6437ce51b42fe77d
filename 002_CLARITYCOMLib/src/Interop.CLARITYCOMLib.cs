/*
 * Declares managed bindings for a COM library: an event sink that passes a HaveDisconnected call
 * on to a managed delegate, a set of enums whose explicit integer values are what the COM side
 * reads, and two creatable COM classes whose extern methods the runtime routes to the underlying
 * COM object. Managed code creates ClarityFields10Class or ClarityForegroundElements10Class with
 * new, then adds, fetches and deletes entries by number, and gets items back as COM interfaces.
 * Apart from the sink's two fields, these types keep no managed state, so any state lives in the
 * COM objects.
 */
namespace CLARITYCOMLib
{


    /// <summary>
    /// ClassInterfaceType.None stops the runtime from generating a class interface, so COM reaches
    /// this sink only through DClarityXMLEvent10.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute( System.Runtime.InteropServices.ClassInterfaceType.None )]
    internal sealed class DClarityXMLEvent10_SinkHelper : DClarityXMLEvent10
    {

        /// <summary>
        /// Target for HaveDisconnected. While it is null, incoming calls are dropped silently, and
        /// assigning a new delegate replaces the old one unless the caller combines them first.
        /// </summary>
        public DClarityXMLEvent10_HaveDisconnectedEventHandler m_HaveDisconnectedDelegate;

        /// <summary>
        /// The constructor sets this to 0, and nothing shown here changes it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Passes the int on unchanged, so HaveDisconnected(3) calls the delegate with 3. An
        /// exception thrown by the handler goes back to whoever called the sink.
        /// </summary>
        public void HaveDisconnected ( int a )
        {
            // The null check stops a call that arrives before any handler is attached from
            // throwing NullReferenceException.
            if ( ( this.m_HaveDisconnectedDelegate != null ) )
            {
                this.m_HaveDisconnectedDelegate( a );
                return;
            }
        }

        /// <summary>
        /// Being internal, the sink can only be created inside this assembly, and it starts with no
        /// cookie and no handler.
        /// </summary>
        internal DClarityXMLEvent10_SinkHelper ()
        {
            this.m_dwCookie = 0;
            this.m_HaveDisconnectedDelegate = null;
        }
    }

    /// <summary>
    /// The Guid fixes the enum's identity in the type library. The COM side reads the raw integers,
    /// so changing a member's number changes its meaning there.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute( "FCE9E375-C443-42E7-9CD9-183960B122F2" )]
    public enum AssociatedMapMode
    {
        /// <summary>
        /// Zero is default(AssociatedMapMode), so a field that is never assigned reads as
        /// AssociatedMapNotSet.
        /// </summary>
        AssociatedMapNotSet = 0,
        AssociatedMapLeave = 1,
        AssociatedMapMap = 2,
    }


    [System.Runtime.InteropServices.GuidAttribute( "B727F6FD-EAEF-47CE-8917-683039F40B98" )]
    public enum AssociatedOverwriteMode
    {

        AssociatedOverwrite = 0,

        AssociatedNoOverwrite = 1,

        AssociatedOverwriteIfNewer = 2,
    }


    [System.Runtime.InteropServices.GuidAttribute( "7028E121-E3CA-4919-B332-66C3884CF77E" )]
    public enum AudioClipType
    {

        AudioClipTypeNotSet = 0,

        AudioClipMono = 1,

        AudioClipStereo = 2,
    }


    [System.Runtime.InteropServices.GuidAttribute( "34CE53BB-3691-47DC-A923-FA38ACD08751" )]
    public enum AudioTrackNumber
    {

        AudioTrackNotSet = 0,

        /// <summary>
        /// A1 to A4 equal 1 to 4, so (AudioTrackNumber)2 is AudioTrackA2. An integer outside 0 to 4
        /// still casts without error but matches no named member.
        /// </summary>
        AudioTrackA1 = 1,

        AudioTrackA2 = 2,

        AudioTrackA3 = 3,

        AudioTrackA4 = 4,
    }


    [System.Runtime.InteropServices.GuidAttribute( "FC287084-CBB6-4545-B795-7247BDA87B19" )]
    public enum CelPlayMode
    {

        /// <summary>
        /// This is 0 and the enum's default, so an unset play mode is CelPlayModeDefault.
        /// </summary>
        CelPlayModeDefault = 0,

        CelPlayModeOneShot = 1,

        CelPlayModeLoop = 2,

        CelPlayModePingPong = 3,

        CelPlayModeReverseOneShot = 4,

        CelPlayModeReverseLoop = 5,

        CelPlayModeReversePingPong = 6,
    }


    [System.Runtime.InteropServices.GuidAttribute( "3D76B52E-25A2-4160-AFD8-1E2A4F3A4A61" )]
    public enum ChannelStatus
    {

        /// <summary>
        /// Offline is 0, so a default ChannelStatus reads as Offline rather than as any active
        /// state.
        /// </summary>
        Offline = 0,

        Idle = 1,

        Preparing = 2,

        WaitingForTake = 3,

        DelayingTake = 4,

        WaitingInTake = 5,

        Taking = 6,

        Paused = 7,
    }


    [System.Runtime.InteropServices.GuidAttribute( "1CD57508-13A5-42A5-9BB2-20F510125750" )]
    public enum ChannelType
    {

        /// <summary>
        /// ChannelType has no NotSet member, so its default value of 0 is ChanPage.
        /// </summary>
        ChanPage = 0,

        ChanStack = 1,

        ChanStill = 2,

        ChanClip = 3,
    }

    [System.Runtime.InteropServices.GuidAttribute( "C3AC539A-FCE4-4A1F-B6AC-FB5BDDE7FBA4" )]
    public enum ClarityFieldType
    {

        /// <summary>
        /// As in the other enums, 0 is kept for a value that is not set.
        /// </summary>
        FieldTypeNotSet = 0,

        FieldTypeText = 1,

        FieldTypeBackground = 2,

        FieldTypeCutout = 3,

        FieldTypeCel = 4,

        FieldTypeClip = 5,

        FieldTypeLive = 6,
    }

    /// <summary>
    /// With ComImport and FCanCreate, new ClarityFields10Class() makes the runtime create the COM
    /// object registered under the Guid below.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute( ( System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate ) )]
    [System.Runtime.InteropServices.ClassInterfaceAttribute( System.Runtime.InteropServices.ClassInterfaceType.None )]
    [System.Runtime.InteropServices.GuidAttribute( "6A497DA2-D13D-49DF-935D-83EB0A89FB6A" )]
    public class ClarityFields10Class : IClarityFields10 , ClarityFields10
    {

        /// <summary>
        /// InternalCall extern methods have no managed body, and the runtime forwards each call to
        /// the COM object. Data is passed as a BSTR, and the result comes back as a COM interface
        /// wrapped for managed use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 1 )]
        [return: System.Runtime.InteropServices.MarshalAsAttribute( System.Runtime.InteropServices.UnmanagedType.Interface )]
        public virtual extern ClarityField10 Add ( [System.Runtime.InteropServices.InAttribute()] int FieldNumber , [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute( System.Runtime.InteropServices.UnmanagedType.BStr )] string Data );

        /// <summary>
        /// Item takes an Index, while GetField and DeleteField take a FieldNumber, and nothing here
        /// converts one into the other.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 2 )]
        [return: System.Runtime.InteropServices.MarshalAsAttribute( System.Runtime.InteropServices.UnmanagedType.Interface )]
        public virtual extern ClarityField10 Item ( [System.Runtime.InteropServices.InAttribute()] int Index );

        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 4 )]
        [return: System.Runtime.InteropServices.MarshalAsAttribute( System.Runtime.InteropServices.UnmanagedType.Interface )]
        public virtual extern ClarityField10 GetField ( [System.Runtime.InteropServices.InAttribute()] int FieldNumber );

        /// <summary>
        /// The bool comes straight from the COM object, which decides what false means.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 5 )]
        public virtual extern bool DeleteField ( [System.Runtime.InteropServices.InAttribute()] int FieldNumber );

        /// <summary>
        /// Takes no arguments and returns nothing, so the caller gets no count or status back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 6 )]
        public virtual extern void DeleteAllFields ();
    }

    /// <summary>
    /// Follows the same pattern as ClarityFields10Class but works on foreground elements.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute( System.Runtime.InteropServices.ClassInterfaceType.None )]
    [System.Runtime.InteropServices.GuidAttribute( "0570F29F-B277-4FE4-B74A-7C6EEC245314" )]
    [System.Runtime.InteropServices.TypeLibTypeAttribute( ( System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate ) )]
    public class ClarityForegroundElements10Class : IClarityForegroundElements10 , ClarityForegroundElements10
    {

        /// <summary>
        /// Add takes a page and a layer, but GetElement and DeleteElement take only a LayerNumber.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 1 )]
        [return: System.Runtime.InteropServices.MarshalAsAttribute( System.Runtime.InteropServices.UnmanagedType.Interface )]
        public virtual extern ClarityForegroundElement10 Add ( [System.Runtime.InteropServices.InAttribute()] int PageNumber , [System.Runtime.InteropServices.InAttribute()] int LayerNumber );

        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 2 )]
        [return: System.Runtime.InteropServices.MarshalAsAttribute( System.Runtime.InteropServices.UnmanagedType.Interface )]
        public virtual extern ClarityForegroundElement10 Item ( [System.Runtime.InteropServices.InAttribute()] int Index );

        /// <summary>
        /// Takes a LayerNumber, unlike Item, which takes an Index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 4 )]
        [return: System.Runtime.InteropServices.MarshalAsAttribute( System.Runtime.InteropServices.UnmanagedType.Interface )]
        public virtual extern ClarityForegroundElement10 GetElement ( [System.Runtime.InteropServices.InAttribute()] int LayerNumber );

        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 5 )]
        public virtual extern bool DeleteElement ( [System.Runtime.InteropServices.InAttribute()] int LayerNumber );

        /// <summary>
        /// Like DeleteAllFields, it reports nothing back to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute( System.Runtime.CompilerServices.MethodImplOptions.InternalCall )]
        [System.Runtime.InteropServices.DispIdAttribute( 6 )]
        public virtual extern void DeleteAllElements ();
    }
}
