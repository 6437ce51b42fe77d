namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// One field of a DataStoreFields10 collection; callers use only the collection's methods.
    /// </summary>
    [ComImport, Guid("7E2FBFCF-5C84-4293-BB03-71260C663041"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface DataStoreField10
    {
    }
}
