namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// One field of a ClarityFields10 collection; callers use only the collection's methods.
    /// </summary>
    [ComImport, Guid("EDB765C8-EBE1-4CE7-BCFE-BC0AF86B480A"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ClarityField10
    {
    }
}
