/*
 * Lists four reference frames, 0 to 3, with Screen as 0 although it is declared second.
 */
using System.Runtime.InteropServices;

namespace TheSky6Library
{
    [TypeLibType(16)]
    public enum __MIDL_IMyFOVs_0004
    {
        skMyFOVRefFrame_Equatorial=1,
        skMyFOVRefFrame_Screen=0,
        skMyFOVRefFrame_Telescope=2,
        skMyFOVRefFrame_TelescopeMask=3
    }
}
