namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface: it shares the GUID of IClarityForegroundElements10 and names the class that New creates.
    /// </summary>
    [ComImport, Guid("B8FD41FD-CB26-46E9-A729-BE6AC69FCC5A"), CoClass(typeof(ClarityForegroundElements10Class))]
    public interface ClarityForegroundElements10 : IClarityForegroundElements10
    {
    }
}
