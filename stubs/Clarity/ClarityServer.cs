// Stand-in for the Clarity graphics server, which can't be had here. CLARITYCOMLib's unchanged
// ComImport classes reach these objects through CoCreateInstance in libole32.so (ole32.c).
// Only the members that ClarityGen calls do work; the others throw NotImplementedException.
// A job is kept in memory and read from and written to a plain XML job file:
//   <Job><Page Number="10" Name="..." Wait="cxTime" Delay="00:00"><Field Number="1">text</Field></Page></Job>
// Status 0 is success; NotConnected, FileError and NoSuchPage are failures.
namespace ClarityStub
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Net;
    using System.Net.NetworkInformation;
    using System.Runtime.InteropServices;
    using System.Xml.Linq;
    using CLARITYCOMLib;

    /// <summary>Called from libole32.so's CoCreateInstance with the class id asked for.</summary>
    public static class ComFactory
    {
        public static IntPtr Create(IntPtr clsid)
        {
            var id = (Guid)Marshal.PtrToStructure(clsid, typeof(Guid));
            object server = id == typeof(ClarityXML10Class).GUID ? (object)new ClarityServer()
                : id == typeof(ClarityFields10Class).GUID ? new ClarityFields() : null;
            return server == null ? IntPtr.Zero : Marshal.GetIUnknownForObject(server);
        }
    }

    public class ClarityServer : ClarityXML10
    {
        public const int NotConnected = 1, FileError = 2, NoSuchPage = 3;

        private class Page
        {
            public string Name = "";
            public PageWaitMode Wait = PageWaitMode.PageWaitNotSet;
            public string Delay = "";
            public SortedDictionary<int, string> Fields = new SortedDictionary<int, string>();
        }

        private bool connected;
        private string jobFile;
        private SortedDictionary<int, Page> pages;

        public string Hostname { get; set; } = "";
        public int PortNumber { get; set; }

        public int Connect()
        {
            connected = PortNumber >= 1 && PortNumber <= 65535 && IsThisMachine(Hostname);
            return connected ? 0 : NotConnected;
        }

        private static bool IsThisMachine(string host)
        {
            try
            {
                var own = NetworkInterface.GetAllNetworkInterfaces()
                    .SelectMany(n => n.GetIPProperties().UnicastAddresses).Select(a => a.Address);
                return Dns.GetHostAddresses(host).Any(a => IPAddress.IsLoopback(a) || own.Contains(a));
            }
            catch (Exception)
            {
                return false;
            }
        }

        public int Disconnect()
        {
            connected = false;
            return 0;
        }

        private static string JobFile(string JobPath, string JobName) =>
            string.IsNullOrEmpty(JobName) ? JobPath : Path.Combine(JobPath, JobName);

        public int LoadJob(string JobPath, string JobName, bool UseAsTemplateDirectory)
        {
            if (!connected) return NotConnected;
            string file = JobFile(JobPath, JobName);
            try
            {
                pages = new SortedDictionary<int, Page>();
                foreach (var p in XDocument.Load(file).Root.Elements("Page"))
                    pages[(int)p.Attribute("Number")] = new Page
                    {
                        Name = (string)p.Attribute("Name") ?? "",
                        Wait = (PageWaitMode)Enum.Parse(typeof(PageWaitMode), (string)p.Attribute("Wait") ?? "PageWaitNotSet"),
                        Delay = (string)p.Attribute("Delay") ?? "",
                        Fields = new SortedDictionary<int, string>(p.Elements("Field").ToDictionary(f => (int)f.Attribute("Number"), f => f.Value)),
                    };
            }
            catch (Exception)
            {
                pages = null;
                jobFile = null;
                return FileError;
            }
            jobFile = file;
            return 0;
        }

        public int SaveJob(string JobPath, string JobName)
        {
            if (!connected) return NotConnected;
            string file = string.IsNullOrEmpty(JobPath) && string.IsNullOrEmpty(JobName) ? jobFile : JobFile(JobPath, JobName);
            if (pages == null || file == null) return FileError;
            try
            {
                new XDocument(new XElement("Job", pages.Select(p => new XElement("Page",
                    new XAttribute("Number", p.Key), new XAttribute("Name", p.Value.Name),
                    new XAttribute("Wait", p.Value.Wait), new XAttribute("Delay", p.Value.Delay),
                    p.Value.Fields.Select(f => new XElement("Field", new XAttribute("Number", f.Key), f.Value))))))
                    .Save(file);
            }
            catch (Exception)
            {
                return FileError;
            }
            jobFile = file;
            return 0;
        }

        private Page Find(int PageNumber) =>
            connected && pages != null && pages.TryGetValue(PageNumber, out Page page) ? page : null;

        private int Status(Page page) => !connected ? NotConnected : page == null ? NoSuchPage : 0;

        public int CreatePageFromTemplate(int BuildPageNumber, int TemplatePageNumber, ClarityFields10 Fields, bool CreatePage)
        {
            Page template = Find(TemplatePageNumber);
            if (template == null) return Status(null);
            var page = new Page { Name = template.Name, Wait = template.Wait, Delay = template.Delay, Fields = new SortedDictionary<int, string>(template.Fields) };
            if (Fields is ClarityFields added)
                foreach (var f in added.Fields) page.Fields[f.Key] = f.Value;
            pages[BuildPageNumber] = page;
            return 0;
        }

        public int SetPageName(int PageNumber, string PageName)
        {
            Page page = Find(PageNumber);
            if (page != null) page.Name = PageName;
            return Status(page);
        }

        public int SetPageTrigger(int PageNumber, PageWaitMode PageWait, string PageWaitDelay)
        {
            Page page = Find(PageNumber);
            if (page != null)
            {
                page.Wait = PageWait;
                page.Delay = PageWaitDelay;
            }
            return Status(page);
        }

        public int AskPageTrigger(int PageNumber, out PageWaitMode PageWait, out string PageWaitDelay)
        {
            Page page = Find(PageNumber);
            PageWait = page?.Wait ?? PageWaitMode.PageWaitNotSet;
            PageWaitDelay = page?.Delay ?? "";
            return Status(page);
        }

        public event DClarityXMLEvent10_HaveDisconnectedEventHandler HaveDisconnected
        {
            add => throw new NotImplementedException();
            remove => throw new NotImplementedException();
        }

        public int Heartbeat() => throw new NotImplementedException();
        public int SelectPage(int ChannelNum, int PageNumber) => throw new NotImplementedException();
        public int TransferPage(int ChannelNum, string TimeCode) => throw new NotImplementedException();
        public int UpdateField(int PageNumber, ClarityFields10 Fields, bool CreatePage) => throw new NotImplementedException();
        public int WritePageImage(int PageNumber, string ThumbImagePath, string FullImagePath) => throw new NotImplementedException();
        public int StopPage(int ChannelNumber) => throw new NotImplementedException();
        public int SetDSK(int nChannelNumber, DSKModes Mode) => throw new NotImplementedException();
        public int TriggerAnimationChar(int ChannelNum, string TriggerCharacter) => throw new NotImplementedException();
        public int TriggerAnimationKey(int ChannelNum, TriggerKeys Key) => throw new NotImplementedException();
        public int GetLastError(out int ErrorCode, out string ErrorString, out string ErrorDetailString) => throw new NotImplementedException();
        public int GetServerVersions(out string ServerVersion, out string ProtocolVersion) => throw new NotImplementedException();
        public int GetLastXMLData(out string LastXMLCommand, out string LastXMLResponse) => throw new NotImplementedException();
        public int SetDataStoreAttributes(int DataStoreID, DataStoreType Type, int DefaultSpacing, int DefaultSpeed) => throw new NotImplementedException();
        public int SetDataStoreSpeedChange(int DataStoreID, int NewSpeed, string TimeCode) => throw new NotImplementedException();
        public int AddDataStoreElement(int DataStoreID, DataStoreInsertPosition Position, DataStoreElementControl Control, DataStoreElementDisplay Display, int Spacing, DataStoreFields10 Fields, ref int ElementID) => throw new NotImplementedException();
        public int ModifyDataStoreElement(int DataStoreID, int ElementID, DataStoreElementControl Control, DataStoreElementDisplay Display, int Spacing, DataStoreFields10 Fields) => throw new NotImplementedException();
        public int DeleteDataStoreElement(int DataStoreID, int ElementID) => throw new NotImplementedException();
        public int DeleteAllDataStoreElements(int DataStoreID) => throw new NotImplementedException();
        public int NeedNewDataStoreData(int DataStoreID, out string TimeCode) => throw new NotImplementedException();
        public int NextDataStoreElementOnScreen(int DataStoreID, out int ElementID) => throw new NotImplementedException();
        public int AskChannelStatusAir(int ChannelNum, out ChannelStatus Status, out int Index, out ChannelType Type, out string PageName) => throw new NotImplementedException();
        public int AskChannelStatusPreview(int ChannelNum, out ChannelStatus Status, out int Index, out ChannelType Type, out string PageName) => throw new NotImplementedException();
        public int AskChannelStatusFormat(int ChannelNum, out VideoFormat Format, out VideoAspect Aspect) => throw new NotImplementedException();
        public int AskFieldInfo(int PageNumber, out ClarityFields10 Fields) => throw new NotImplementedException();
        public int SetPageTransition(int PageNumber, TransitionType Type, string Duration, TransitionDirection Direction) => throw new NotImplementedException();
        public int SetPageTimecodes(int PageNumber, string TimecodeIn, string TimecodeOut, TimecodeOutFlag Flag) => throw new NotImplementedException();
        public int SetPageDuration(int PageNumber, string PageDuration) => throw new NotImplementedException();
        public int AskPageName(int PageNumber, out string PageName) => throw new NotImplementedException();
        public int AskPageTransition(int PageNumber, out TransitionType Type, out string Duration, out TransitionDirection Direction) => throw new NotImplementedException();
        public int AskPageTimecodes(int PageNumber, out string TimecodeIn, out string TimecodeOut, out TimecodeOutFlag Flag) => throw new NotImplementedException();
        public int AskPageDuration(int PageNumber, out string PageDuration) => throw new NotImplementedException();
        public int AskJobInfo(ref string JobPath, ref string JobName, out int NumPages, out JobPageMode PageMode) => throw new NotImplementedException();
        public int CopyJob(string SourceJobPath, string SourceJobName, string DestinationJobPath, string DestinationJobName, bool CopyAssociatedFiles, AssociatedOverwriteMode OverwriteMode, AssociatedMapMode MapMode, bool CopyAssociatedClips) => throw new NotImplementedException();
        public int AskJobPages(ref Array JobPages) => throw new NotImplementedException();
        public int SetPageAudioInfo(int PageNumber, AudioTrackNumber TrackNumber, bool SetClipName, string ClipName, bool SetClipType, AudioClipType ClipType, bool SetClipContinued, bool ClipContinued, bool SetClipRestart, bool ClipRestart, bool SetClipLoop, bool ClipLoop, bool SetClipStartAt, string ClipStartAt, bool SetClipGain, int ClipGain) => throw new NotImplementedException();
        public int AskPageAudioInfo(int PageNumber, AudioTrackNumber TrackNumber, out string ClipName, out AudioClipType ClipType, out bool ClipContinued, out bool ClipRestart, out bool ClipLoop, out string ClipStartAt, out int ClipGain) => throw new NotImplementedException();
        public int SetUpdateJob(string JobPath, string JobName) => throw new NotImplementedException();
        public int DeletePage(int PageNumber) => throw new NotImplementedException();
        public int DeletePageRange(int FirstPageNumber, int LastPageNumber) => throw new NotImplementedException();
        public int MovePage(int SourcePageNumber, int DestinationPageNumber) => throw new NotImplementedException();
        public int MovePageRange(int SourcePageNumber, int DestinationPageNumber, int NumPages) => throw new NotImplementedException();
        public int CopyPageElements(int DestinationPageNumber, ClarityForegroundElements10 Elements) => throw new NotImplementedException();
        public int AskPageElements(int PageNumber, out ClarityForegroundElements10 Elements) => throw new NotImplementedException();
    }

    /// <summary>The field texts that CreatePageFromTemplate puts on a new page, by field number.</summary>
    public class ClarityFields : ClarityFields10
    {
        internal readonly SortedDictionary<int, string> Fields = new SortedDictionary<int, string>();

        public ClarityField10 Add(int FieldNumber, string Data)
        {
            Fields[FieldNumber] = Data;
            return new ClarityField();
        }

        public ClarityField10 Item(int Index) => throw new NotImplementedException();
        public ClarityField10 GetField(int FieldNumber) => throw new NotImplementedException();
        public bool DeleteField(int FieldNumber) => throw new NotImplementedException();
        public void DeleteAllFields() => throw new NotImplementedException();
    }

    public class ClarityField : ClarityField10
    {
    }
}
