namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface: it shares the GUID of IClarityXML10 and names the class that New creates.
    /// </summary>
    [ComImport, Guid("5299A73D-C656-4EF9-B5DA-2569F0E5B9F4"), CoClass(typeof(ClarityXML10Class))]
    public interface ClarityXML10 : IClarityXML10, DClarityXMLEvent10_Event
    {
    }
}
