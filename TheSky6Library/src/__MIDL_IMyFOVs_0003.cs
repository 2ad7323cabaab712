/*
 * Lists four field-of-view shapes. Rectangle is 1 and Marker is 2, despite their declaration
 * order.
 */
using System.Runtime.InteropServices;

namespace TheSky6Library
{
    [TypeLibType(16)]
    public enum __MIDL_IMyFOVs_0003
    {
        skMyFOVShape_Circle=0,
        skMyFOVShape_Marker=2,
        skMyFOVShape_Rectangle=1,
        skMyFOVShape_Telrad=3
    }
}
