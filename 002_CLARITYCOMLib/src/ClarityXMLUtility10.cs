namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface: it shares the GUID of IClarityXMLUtility10 and names the class that New creates.
    /// </summary>
    [ComImport, Guid("30E21169-E915-4F31-987A-F27A39DAFCBC"), CoClass(typeof(ClarityXMLUtility10Class))]
    public interface ClarityXMLUtility10 : IClarityXMLUtility10
    {
    }
}
