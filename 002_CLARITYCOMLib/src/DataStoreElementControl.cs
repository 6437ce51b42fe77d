/*
 * Lists the control choices for a data store element. The values are implicit, so ControlNoChange
 * is 0 and ControlUseWhenEmpty is 4, and reordering the members changes their values.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("3A019083-5271-45BE-AA81-B16DFE4495BA")]
    public enum DataStoreElementControl
    {
        ControlNoChange,
        ControlUseOnceAndDelete,
        ControlUseOnceAndKeep,
        ControlUseMany,
        ControlUseWhenEmpty
    }
}
