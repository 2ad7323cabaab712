/*
 * Exposes a COM utility object for coordinate and time arithmetic. It parses and formats
 * sexagesimal strings and converts between coordinate frames, calendar and Julian values, and
 * angles. It also computes separations, hour angles, air mass, sidereal and universal time,
 * refraction, rise and set times, and precession. Each extern method forwards to the COM object
 * created from the Guid when the class is constructed. Scalar results come back as doubles or BSTR
 * strings. The frame, calendar, DMS, rise-set and precession conversions return object, a VARIANT
 * that the caller must unpack.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TheSky6Library
{
    /// <summary>
    /// These four attributes carry the same meaning as the single-line attribute lists on the other
    /// classes.
    /// </summary>
    [Guid("C92F77FA-C4F6-4AC3-BD65-1A19316FC0ED")]
    [TypeLibType(2)]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    public class UtilsClass : IUtils, Utils
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public extern virtual double ConvertStringToRA([In, MarshalAs(UnmanagedType.BStr)] string RAString);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        public extern virtual double ConvertStringToDec([In, MarshalAs(UnmanagedType.BStr)] string DecString);
        /// <summary>
        /// SigFigs is an SkUtilsSexagesimalSigFigs value passed as its integer. The formatted
        /// result returns as a BSTR.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        public extern virtual string ConvertEquatorialToString([In] double RA1, [In] double Dec1, [In, ComAliasName("TheSky6Library.SkUtilsSexagesimalSigFigs")] SkUtilsSexagesimalSigFigs SigFigs);
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual string ConvertHorizonToString([In] double Az, [In] double Alt, [In, ComAliasName("TheSky6Library.SkUtilsSexagesimalSigFigs")] SkUtilsSexagesimalSigFigs SigFigs);
        /// <summary>
        /// UnmanagedType.Struct marks the return as a VARIANT. The managed caller receives a boxed
        /// object and must cast or index it to reach the converted values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(5)]
        public extern virtual object ConvertRADecToAzAlt([In] double RA, [In] double Dec);
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(6)]
        public extern virtual object ConvertAzAltToRADec([In] double Az, [In] double Alt);
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        public extern virtual object ConvertJulianDateToCalender([In] double JulianDay);
        /// <summary>
        /// Year, month, day, hour and minute are 32-bit ints while seconds is a double, so
        /// fractional seconds pass through but fractional minutes cannot.
        /// ConvertJulianDateToCalender goes the other way, but returns a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        public extern virtual double ConvertCalenderToJulianDate([In] int Year, [In] int Month, [In] int Day, [In] int Hour, [In] int Minute, [In] double Second);
        /// <summary>
        /// The same split applies here: whole degrees and minutes as ints, fractional seconds as a
        /// double. ConvertAngleToDMS returns its parts in a VARIANT instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        public extern virtual double ConvertDMSToAngle([In] int Degrees, [In] int Minutes, [In] double Seconds);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object ConvertAngleToDMS([In] double Angle);
        /// <summary>
        /// Format and SigFigs are two separate enums, each marshalled as its integer value.
        /// Swapping them would still compile only if the types matched, so the aliases keep them
        /// apart.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string ConvertSexagesimalToString([In] double Value, [In, ComAliasName("TheSky6Library.SkUtilsSexagesimalFormat")] SkUtilsSexagesimalFormat Format, [In, ComAliasName("TheSky6Library.SkUtilsSexagesimalSigFigs")] SkUtilsSexagesimalSigFigs SigFigs);
        /// <summary>
        /// ComputePositionAngle and ComputeAngularSeparation share the argument order RA1, Dec1,
        /// RA2, Dec2.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual double ComputePositionAngle([In] double RA1, [In] double Dec1, [In] double RA2, [In] double Dec2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        public extern virtual double ComputeAngularSeparation([In] double RA1, [In] double Dec1, [In] double RA2, [In] double Dec2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        public extern virtual double ComputeHourAngle([In] double RA);
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual double ComputeAirMass([In] double Alt);
        /// <summary>
        /// The three Compute methods with ids 16 to 18 take no arguments, so whatever time and
        /// place they use must come from the COM object's own state.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x10)]
        public extern virtual double ComputeLocalSiderealTime();
        [DispId(0x11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual double ComputeUniversalTime();
        [DispId(0x12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual double ComputeJulianDate();
        [DispId(0x13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual double ComputeRefraction([In] double Alt);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(20)]
        public extern virtual object ComputeRiseTransitSetTimes([In] double RA, [In] double Dec);
        /// <summary>
        /// 0x15 and 0x16 are 21 and 22. Both precession methods take RA then Dec and return a
        /// VARIANT.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual object PrecessNowTo2000([In] double RA, [In] double Dec);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x16)]
        public extern virtual object Precess2000ToNow([In] double RA, [In] double Dec);
    }
}
