/*
 * Lists where an item is inserted, numbered implicitly: InsertAtHead is 0 and InsertAtTail is 1.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("53004777-0D13-47BC-A084-7699F841C974")]
    public enum DataStoreInsertPosition
    {
        InsertAtHead,
        InsertAtTail
    }
}
