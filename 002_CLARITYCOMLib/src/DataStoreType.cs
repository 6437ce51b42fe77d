/*
 * Lists the data store types, declared out of order: TypeNoChange is 0, DisplayOnce 1 and
 * DisplayMany 2.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("C08B5182-3326-4416-BA87-CBCD911E0474")]
    public enum DataStoreType
    {
        DisplayMany = 2,
        DisplayOnce = 1,
        TypeNoChange = 0
    }
}
