namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface: it shares the GUID of IClarityFields10 and names the class that New creates.
    /// </summary>
    [ComImport, Guid("E7EA5DD3-2218-4C0C-A33F-4A52E74693A3"), CoClass(typeof(ClarityFields10Class))]
    public interface ClarityFields10 : IClarityFields10
    {
    }
}
