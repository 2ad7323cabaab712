/*
 * Identifies field-of-view properties by number. The fourteen values cover 0 to 13 with no gaps or
 * repeats, but they are declared out of order, so a member's position does not give its value.
 */
using System.Runtime.InteropServices;

namespace TheSky6Library
{
    [TypeLibType(16)]
    public enum __MIDL_IMyFOVs_0002
    {
        skMyFOVProp_ReferenceFrame=2,
        skMyFOVProp_Elem_Description=6,
        skMyFOVProp_Elem_Shape=7,
        skMyFOVProp_Elem_XPixels=12,
        skMyFOVProp_Elem_XSize=8,
        skMyFOVProp_Elem_YPixels=13,
        skMyFOVProp_Elem_YSize=9,
        skMyFOVProp_Elem_XOffset=10,
        skMyFOVProp_Elem_YOffset=11,
        skMyFOVProp_OffsetEastWestArcMinutes=3,
        skMyFOVProp_OffsetNorthSouthArcMinutes=4,
        skMyFOVProp_PositionAngleDegrees=1,
        skMyFOVProp_Scale=5,
        skMyFOVProp_Visible=0
    }
}
