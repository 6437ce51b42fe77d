/*
 * Lists the display choices for a data store element, with explicit values from DisplayNoChange at
 * 0 through DisplayInSequence at 3.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("43BFD440-FBB3-4CDB-9C83-A94E1EDBD496")]
    public enum DataStoreElementDisplay
    {
        DisplayImmediate = 2,
        DisplayInSequence = 3,
        DisplayNoChange = 0,
        DisplayStore = 1
    }
}
