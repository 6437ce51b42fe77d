namespace CLARITYCOMLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// One element of a ClarityForegroundElements10 collection; callers use only the collection's methods.
    /// </summary>
    [ComImport, Guid("F9D76392-8FC2-492B-9727-C7F56DBCA8B8"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ClarityForegroundElement10
    {
    }
}
