/*
 * Declares managed bindings to the COM components of an astronomy program. They include a utility
 * interface for coordinate, time and angle conversions, several creatable COM classes and plain
 * enums for display settings and sky object types. No method has a managed body: each call
 * marshals its arguments to the COM server, runs there, and marshals the result back. Results
 * typed object arrive as VARIANTs, so the caller must inspect their runtime type. Each class also
 * implements its matching interfaces, and most implement an event interface through which handlers
 * attach.
 */
namespace TheSky6Library
{
    using System.Runtime.InteropServices;
    using System;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// A ComImport interface with no InterfaceType attribute is treated as dual, so early-bound
    /// calls go by slot position. Declaration order must therefore match the COM interface;
    /// reordering or inserting methods would send calls to the wrong entry, even though the DispIds
    /// stay correct for late binding.
    /// </summary>
    [TypeLibType(4288), Guid("F2B7C3A0-3427-4ACD-9705-5362B02A35F1")]
    [ComImport]
    public interface IUtils
    {
        [DispId(1)]
        double ConvertStringToRA([In, MarshalAs(UnmanagedType.BStr)] string RAString);
        [DispId(2)]
        double ConvertStringToDec([In, MarshalAs(UnmanagedType.BStr)] string DecString);
        /// <summary>
        /// ComAliasName only records the type library's name for the parameter type; the enum value
        /// itself crosses as an integer.
        /// </summary>
        [DispId(3)]
        string ConvertEquatorialToString([In] double RA1, [In] double Dec1, [In, ComAliasName("TheSky6Library.SkUtilsSexagesimalSigFigs")] SkUtilsSexagesimalSigFigs SigFigs);
        [DispId(4)]
        string ConvertHorizonToString([In] double Az, [In] double Alt, [In, ComAliasName("TheSky6Library.SkUtilsSexagesimalSigFigs")] SkUtilsSexagesimalSigFigs SigFigs);
        /// <summary>
        /// MarshalAs Struct makes the server's VARIANT result become a managed object whose type
        /// depends on what the server stored. The later object-returning methods behave the same
        /// way.
        /// </summary>
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ConvertRADecToAzAlt([In] double RA, [In] double Dec);
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ConvertAzAltToRADec([In] double Az, [In] double Alt);
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ConvertJulianDateToCalender([In] double JulianDay);
        /// <summary>
        /// Calendar parts go in separately, with seconds as a double so fractions of a second
        /// survive.
        /// </summary>
        [DispId(8)]
        double ConvertCalenderToJulianDate([In] int Year, [In] int Month, [In] int Day, [In] int Hour, [In] int Minute, [In] double Second);
        [DispId(9)]
        double ConvertDMSToAngle([In] int Degrees, [In] int Minutes, [In] double Seconds);
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ConvertAngleToDMS([In] double Angle);
        [DispId(11)]
        string ConvertSexagesimalToString([In] double Value, [In, ComAliasName("TheSky6Library.SkUtilsSexagesimalFormat")] SkUtilsSexagesimalFormat Format, [In, ComAliasName("TheSky6Library.SkUtilsSexagesimalSigFigs")] SkUtilsSexagesimalSigFigs SigFigs);
        [DispId(12)]
        double ComputePositionAngle([In] double RA1, [In] double Dec1, [In] double RA2, [In] double Dec2);
        [DispId(13)]
        double ComputeAngularSeparation([In] double RA1, [In] double Dec1, [In] double RA2, [In] double Dec2);
        [DispId(14)]
        double ComputeHourAngle([In] double RA);
        [DispId(15)]
        double ComputeAirMass([In] double Alt);
        /// <summary>
        /// DispIds switch between decimal and hex here: 0x10 is 16 right after 15, and 0x15 is 21
        /// right after 20. The ids therefore run 1 through 22 with no gap.
        /// </summary>
        [DispId(0x10)]
        double ComputeLocalSiderealTime();
        [DispId(0x11)]
        double ComputeUniversalTime();
        [DispId(0x12)]
        double ComputeJulianDate();
        [DispId(0x13)]
        double ComputeRefraction([In] double Alt);
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ComputeRiseTransitSetTimes([In] double RA, [In] double Dec);
        [DispId(0x15)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object PrecessNowTo2000([In] double RA, [In] double Dec);
        [DispId(0x16)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Precess2000ToNow([In] double RA, [In] double Dec);
    }

    /// <summary>
    /// The ComSourceInterfaces string lists event interface names separated by nulls and ends in a
    /// double null; here it holds a single name. With ClassInterface None, no class interface is
    /// generated and calls go through the implemented interfaces. Because the class is ComImport
    /// and creatable, new creates the COM object identified by the Guid.
    /// </summary>
    [Guid("59D12814-971E-11D5-B27E-00E029418356"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("TheSky6Library._IImageLink3Events\0\0")]
    [ComImport]
    public class ImageLink3Class : IImageLink3, ImageLink3, _IImageLink3Events_Event
    {
        /// <summary>
        /// The stars argument crosses as a VARIANT, and what it may contain is decided by the
        /// server.
        /// </summary>
        [DispId(1)]
        public virtual extern void SetImageStars([MarshalAs(UnmanagedType.Struct)] object Stars);
        [DispId(2)]
        public virtual extern void ImageLink([In] double dScale, [In] double dRa2000, [In] double dDec2000);
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetLinkedStars();
        [DispId(4)]
        public virtual extern void SetImageSize([In] int lWidth, [In] int lHeight);
    }

    /// <summary>
    /// Unlike the neighbouring classes, this one names no event source interface, so it exposes no
    /// events.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("89050C35-CA04-11D4-B238-00E029418356")]
    [ClassInterface(ClassInterfaceType.None)]
    public class ImageLinkStarsClass : IImageLinkStars, ImageLinkStars
    {
        /// <summary>
        /// The count comes back through the ref parameter rather than as a return value, so the
        /// caller passes an assigned int variable and reads it afterwards.
        /// </summary>
        [DispId(1)]
        public virtual extern void GetCount(ref int plCount);
        /// <summary>
        /// One call fills all ref outputs for the star at lIndex: position, position error, catalog
        /// numbers, the four edges of its image rectangle, and an integer magnitude.
        /// </summary>
        [DispId(2)]
        public virtual extern void GetStar([In] int lIndex, ref double pdRA2000, ref double pdDec2000, ref double pdPosErr, ref int plGSCBlock, ref int plGSCNum, ref int plCatId, ref int plStarRectLeft, ref int plStarRectRight, ref int plStarRectTop, ref int plStarRectBottom, ref int plMag);
        [DispId(3)]
        public virtual extern void ImageLink([In] double dScale, [In] double dRa2000, [In] double dDec2000);
    }

    [Guid("3E47AAEC-E001-49BA-A121-135B71CA9D4F"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("TheSky6Library._IMyFOVsEvents\0\0")]
    [ComImport]
    public class MyFOVsClass : IMyFOVs, MyFOVs, _IMyFOVsEvents_Event
    {
        /// <summary>
        /// SpecialName with the get_ prefix marks the getter of an indexed property. C# cannot
        /// declare named indexed properties, so it appears as a method taking the index.
        /// </summary>
        [SpecialName, DispId(3), TypeLibFunc(0x40)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Name([In] int Index);
        /// <summary>
        /// The parameter names are machine-generated, and ComAliasName carries the real enum names:
        /// reference frame, shape and element.
        /// </summary>
        [DispId(4), TypeLibFunc(0x40)]
        public virtual extern void Fill([In, ComAliasName("TheSky6Library.skMyFOVReferenceFrame")] __MIDL_IMyFOVs_0004 __MIDL_0010, [In, ComAliasName("TheSky6Library.skMyFOVShape")] __MIDL_IMyFOVs_0003 __MIDL_0011, [In, ComAliasName("TheSky6Library.skMyFOVElement")] __MIDL_IMyFOVs_0001 __MIDL_0012);
    }

    [Guid("F3D9856F-D15A-489F-A2A6-258D3EC41D10"), ComSourceInterfaces("TheSky6Library._IObjectInformationEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class ObjectInformationClass : IObjectInformation, ObjectInformation, _IObjectInformationEvents_Event
    {
        /// <summary>
        /// Both getters are indexed properties keyed by SkObjectInformationProperty.
        /// PropertyApplies returns an int, while PropertyName returns the name as a BSTR string.
        /// </summary>
        [SpecialName]
        [DispId(3)]
        public virtual extern int get_PropertyApplies([In] [ComAliasName("TheSky6Library.SkObjectInformationProperty")] SkObjectInformationProperty Index);
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        [DispId(4)]
        public virtual extern string get_PropertyName([In] [ComAliasName("TheSky6Library.SkObjectInformationProperty")] SkObjectInformationProperty Index);
    }

    [Guid("4C8BE954-B2CD-11D5-B28B-00E029418356"), ComSourceInterfaces("TheSky6Library._IRavenEvents\0\0"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class RavenClass : IRaven, Raven, _IRavenEvents_Event
    {
        /// <summary>
        /// The object name crosses as a BSTR next to the two coordinates.
        /// </summary>
        [DispId(1)]
        public virtual extern void SlewToAndTrack([In] double dRA, [In] double dDec, [In, MarshalAs(UnmanagedType.BStr)] string lpszObjectName);
        [DispId(2)]
        public virtual extern void SlewDomeToTelescope();
    }

    /// <summary>
    /// This class has no event source, and every method below uses PreserveSig.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("07A2AEC9-8CE3-11D1-9F17-006008153766"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class RASServerAppClass : IRASServerApp, RASServerApp
    {
        /// <summary>
        /// PreserveSig returns the COM HRESULT as the int result instead of turning a failure into
        /// an exception. Callers must check the return value themselves, because a failed call
        /// otherwise passes silently. MethodImpl InternalCall with Runtime tells the runtime to
        /// supply the body.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern int StartUp([In] int lVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3), PreserveSig]
        public virtual extern int ShutDown([In] int lVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(4)]
        public virtual extern int Abort();
        /// <summary>
        /// The getters return the HRESULT and write the actual value through the ref parameter, so
        /// the result and the data travel separately.
        /// </summary>
        [DispId(5), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVisible(ref int plVisible);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern int SetVisible([In] int lVisible);
        [DispId(7), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetOptions(ref int plOptions);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern int SetOptions([In] int lOptions);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
        public virtual extern int Quit([In] int lVal);
    }

    [TypeLibType(0x10)]
    public enum SkAxis
    {
        /// <summary>
        /// Values 0 and 1 select the right ascension and declination axes.
        /// </summary>
        skAxisRA = 0,
        skAxisDec = 1
    }

    /// <summary>
    /// Each value names a category of display setting, and SkDisplayPropertyItem picks individual
    /// fields within these categories.
    /// </summary>
    public enum SkDisplayProperty
    {
        skDisplayPropertyVisible = 0,
        skDisplayPropertyFont = 1,
        skDisplayPropertyLine = 2,
        skDisplayPropertyFill = 3,
        skDisplayPropertyMagnitudeLimit = 4
    }

    public enum SkDisplayPropertyFontWeight
    {
        /// <summary>
        /// These are the usual font weight scale values, with 400 for normal and 700 for bold;
        /// nothing in between is named.
        /// </summary>
        skFontWeightNormal = 400,
        skFontWeightBold = 700
    }

    public enum SkDisplayPropertyItem
    {
        /// <summary>
        /// Items group by category: 0 is visibility, 1 to 5 are font, 6 to 8 are line, and 9 and 10
        /// are the magnitude limits. Fill comes last at 11, although SkDisplayProperty places fill
        /// before magnitude limit.
        /// </summary>
        skDisplayPropertyItemVisibleValue = 0,
        skDisplayPropertyItemFontName = 1,
        skDisplayPropertyItemFontWeight = 2,
        skDisplayPropertyItemFontSize = 3,
        skDisplayPropertyItemFontColor = 4,
        skDisplayPropertyItemFontItalic = 5,
        skDisplayPropertyItemLineStyle = 6,
        skDisplayPropertyItemLineColor = 7,
        skDisplayPropertyItemLineWidth = 8,
        skDisplayPropertyItemMagnitudeLimitBrightest = 9,
        skDisplayPropertyItemMagnitudeLimitDimmest = 10,
        skDisplayPropertyItemFillColor = 11
    }

    public enum SkDisplayPropertyLineStyle
    {
        skLineStyleSolid = 0,
        skLineStyleDash = 1,
        skLineStyleDot = 2,
        skLineStyleDashDot = 3,
        skLineStyleDashDotDot = 4
    }

    public enum SkDisplayPropertyLineWidth
    {
        /// <summary>
        /// The value is the width in pixels minus one; for example, skLineWidthThreePixels is 2,
        /// which means 3 pixels.
        /// </summary>
        skLineWidthOnePixel = 0,
        skLineWidthTwoPixels = 1,
        skLineWidthThreePixels = 2,
        skLineWidthFourPixels = 3,
        skLineWidthFivePixels = 4
    }

    public enum SkDisplayPropertyObjectType
    {
        /// <summary>
        /// NOTKNOWN is -1, which keeps it outside the run of real types starting at 0.
        /// </summary>
        OT_NOTKNOWN = -1,
        OT_STAR = 0,
        OT_VARIABLE_STAR = 1,
        OT_SUSPECTED_VAR = 2,
        OT_DOUBLE_STAR = 3,
        OT_GALAXY = 4,
        OT_GAL_C = 5,
        OT_GAL_ELLIPTICAL = 6,
        OT_GAL_LENTICULAR = 7,
        OT_GAL_SPIRAL = 8,
        OT_GAL_IRREGULAR = 9,
        OT_GAL_CLUSTER = 10,
        OT_OPEN_CLUSTER = 11,
        OT_GLOB_CLUSTER = 12,
        OT_CLUSTER_NEB = 13,
        OT_NEBULA = 14,
        OT_BRIGHT_NEB = 15,
        OT_DARK_NEB = 16,
        OT_PLAN_NEBULA = 17,
        OT_ACTUAL_STAR = 18,
        OT_OTHER_NGC = 19,
        OT_MIXEDDEEPSKY = 20,
        OT_NST_GSC = 21,
        OT_QUASAR = 22,
        OT_XRAY_SOURCE = 23,
        OT_RADIO_SOURCE = 24,
        OT_SUN = 25,
        OT_MERCURY = 26,
        OT_VENUS = 27,
        OT_EARTH = 28,
        OT_MARS = 29,
        OT_JUPITER = 30,
        OT_SATURN = 31,
        OT_URANUS = 32,
        OT_NEPTUNE = 33,
        OT_PLUTO = 34,
        OT_MOON = 35,
        OT_COMET = 36,
        OT_ASTEROID = 37,
        OT_EXTCOMET = 38,
        OT_EXTASTEROID = 39,
        OT_SPACECRAFT = 40,
        OT_IMAGE = 41,
        OT_VIDEO = 42,
        OT_SOUND = 43,
        OT_NOTES = 44,
        OT_CONSTELLFIGURE = 45,
        OT_CONSTELLATION = 46,
        OT_ECLIPTIC = 47,
        OT_HORIZON_GRID = 48,
        OT_HORIZON_LINE = 49,
        OT_MERIDIAN = 50,
        OT_EQUATORIALGRID = 51,
        OT_GALACTICEQ = 52,
        OT_MILKYWAY = 53,
        OT_REFERENCELINE = 54,
        OT_REFERENCEPOINT = 55,
        OT_EYEPIECE = 56,
        OT_CHART = 57,
        OT_LEGEND = 58,
        OT_SCOPE_LIMIT = 59,
        OT_SUPER_NOVAE = 60,
        OT_NE_INDICATOR = 61,
        OT_NE_MOSAIC = 62,
        OT_ZOOMBOX = 63,
        OT_CONSTELL_ART = 64,
        OT_SBRESERVED1 = 65,
        OT_SBRESERVED2 = 66,
        OT_SBRESERVED3 = 67,
        OT_SBRESERVED4 = 68,
        OT_SBRESERVED5 = 69,
        OT_USER0 = 70,
        OT_USER1 = 71,
        OT_USER2 = 72,
        OT_USER3 = 73,
        OT_USER4 = 74,
        OT_USER5 = 75,
        OT_USER6 = 76,
        OT_USER7 = 77,
        OT_USER8 = 78,
        OT_USER9 = 79,
        OT_USER10 = 80,
        OT_USER11 = 81,
        OT_USER12 = 82,
        OT_USER13 = 83,
        OT_USER14 = 84,
        OT_USER15 = 85,
        OT_USER16 = 86,
        OT_USER17 = 87,
        OT_USER18 = 88,
        OT_USER19 = 89,
        /// <summary>
        /// OT_LAST is 90, one above OT_USER19 at 89, so it equals the number of types numbered 0
        /// through 89.
        /// </summary>
        OT_LAST = 90
    }

    public enum SkDisplayPropertySkyMode
    {
        /// <summary>
        /// Only two modes are named, with 0 for the virtual sky and 1 for chart mode.
        /// </summary>
        skDisplayPropertySkyModeVirtualSky = 0,
        skDisplayPropertySkyModeChartMode = 1
    }
}
