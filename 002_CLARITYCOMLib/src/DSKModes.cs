/*
 * Lists the DSK modes with fixed COM values, declared out of numeric order, with DSKFgnd as 0.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("F86F186D-268C-4FA7-A26D-36A2FCD2EFF0")]
    public enum DSKModes
    {
        DSKBgnd = 1,
        DSKBlack = 3,
        DSKFgnd = 0,
        DSKMix = 2
    }
}
