namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface: it shares the GUID of IDataStoreFields10 and names the class that New creates.
    /// </summary>
    [ComImport, Guid("1C054A3C-387D-41D2-B0D2-010B630FFC16"), CoClass(typeof(DataStoreFields10Class))]
    public interface DataStoreFields10 : IDataStoreFields10
    {
    }
}
