/*
 * Lists the kinds of foreground element with fixed COM values, and every value from 0 to 20 is
 * used exactly once. The members appear in alphabetical order, not numeric order, and some are
 * written in hex, so 0x10 through 0x13 are 16 through 19. TypeNotSet is 0 and CelAnimation, at 20,
 * is the highest.
 */
namespace CLARITYCOMLib
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("6BFA3333-84CF-4FEA-91FC-25FA07462192")]
    public enum ForegroundElementType
    {
        ForegroundElementAnalogueClock = 0x12,
        ForegroundElementArc = 10,
        ForegroundElementCelAnimation = 20,
        ForegroundElementCircle = 3,
        ForegroundElementClip = 13,
        ForegroundElementCutoutPicture = 11,
        ForegroundElementDataClock = 0x13,
        ForegroundElementDigitalClock = 0x11,
        ForegroundElementEllipse = 4,
        ForegroundElementLine = 7,
        ForegroundElementLive = 12,
        ForegroundElementPolygon = 8,
        ForegroundElementRectangle = 1,
        ForegroundElementRegularPolygon = 6,
        ForegroundElementRoundedRectangle = 2,
        ForegroundElementSpline = 9,
        ForegroundElementStar = 5,
        ForegroundElementTextLine = 14,
        ForegroundElementTextPage = 0x10,
        ForegroundElementTextSpline = 15,
        ForegroundElementTypeNotSet = 0
    }
}
