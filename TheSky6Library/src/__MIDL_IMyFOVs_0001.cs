/*
 * Numbers twenty field-of-view elements, each value one less than its name's suffix.
 * TypeLibType(16) is the hidden flag.
 */
using System.Runtime.InteropServices;

namespace TheSky6Library
{
    [TypeLibType(16)]
    public enum __MIDL_IMyFOVs_0001
    {
        skMyFOVElement_1=0,
        skMyFOVElement_2=1,
        skMyFOVElement_3=2,
        skMyFOVElement_4=3,
        skMyFOVElement_5=4,
        skMyFOVElement_6=5,
        skMyFOVElement_7=6,
        skMyFOVElement_8=7,
        skMyFOVElement_9=8,
        skMyFOVElement_10=9,
        skMyFOVElement_11=10,
        skMyFOVElement_12=11,
        skMyFOVElement_13=12,
        skMyFOVElement_14=13,
        skMyFOVElement_15=14,
        skMyFOVElement_16=15,
        /// <summary>
        /// 0x10 is 16, so skMyFOVElement_17 still follows the suffix-minus-one rule.
        /// </summary>
        skMyFOVElement_17=0x10,
        skMyFOVElement_18=0x11,
        skMyFOVElement_19=0x12,
        skMyFOVElement_20=0x13
    }
}
