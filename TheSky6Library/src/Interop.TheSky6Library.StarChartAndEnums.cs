/*
 * Exposes two COM classes to .NET, together with the integer enumerations passed to them or used
 * alongside them. StarChartClass and TheSkyClass carry ComImport and fixed GUIDs, so constructing
 * one asks COM to create the object registered under that class ID. Each extern method has no
 * managed body: the runtime routes the call to the COM member with the matching dispatch ID. No
 * field or logic is held on the managed side, so every call, and any state it touches, is handled
 * by the COM object behind the instance. The enums carry no behaviour, and only their numeric
 * values cross the COM boundary, so each value must keep the numbering the server expects.
 */
namespace TheSky6Library {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport plus the GUID makes new StarChartClass() call COM to create the object registered
    /// under that class ID, and FCanCreate marks the class as creatable. If nothing is registered
    /// for the GUID, construction throws a COMException instead of returning an instance.
    /// ClassInterfaceType.None means no class interface is produced, so the COM object is reached
    /// through the implemented IStarChart and StarChart interfaces or through the virtual externs
    /// below.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("6C13E9AE-9ABA-4B84-ABC2-4F131274ADD7")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class StarChartClass : IStarChart, StarChart {
        
        /// <summary>
        /// Reads one document-level setting chosen by Which. It shares DispId 2 with
        /// set_DocumentProperty, and that shared ID is what makes the two methods the getter and
        /// setter of one indexed COM property. The value comes back as a VARIANT
        /// (UnmanagedType.Struct) unboxed to object, so its runtime type is whatever the server
        /// returns for that key, and callers must test or cast it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object get_DocumentProperty([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDocumentProperty")] SkDocumentProperty Which);

        /// <summary>
        /// Writes the setting chosen by Which. pVal is marshalled as a VARIANT, so any boxed value
        /// compiles, and a mismatch is only detected at call time. PreserveSig is not set, so a
        /// failing HRESULT from the server reaches the caller as an exception rather than a return
        /// code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_DocumentProperty([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDocumentProperty")] SkDocumentProperty Which, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object pVal);

        /// <summary>
        /// Reads one display setting addressed by four keys, in this order: object type, sky mode,
        /// property and item. Each key has its own enum type, so the compiler rejects swapped
        /// arguments, but the server receives only the four integers. DispId 3 pairs this getter
        /// with set_DisplayProperty below.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object get_DisplayProperty([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDisplayPropertyObjectType")] SkDisplayPropertyObjectType nIndex, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDisplayPropertySkyMode")] SkDisplayPropertySkyMode Mode, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDisplayProperty")] SkDisplayProperty Prop, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDisplayPropertyItem")] SkDisplayPropertyItem Item);

        /// <summary>
        /// Takes the same four keys as the getter, then the new value. The value comes last because
        /// COM property setters pass it after the index arguments. Like the getter's result, it
        /// travels as a VARIANT, so type checking happens on the server, not in C#.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_DisplayProperty([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDisplayPropertyObjectType")] SkDisplayPropertyObjectType nIndex, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDisplayPropertySkyMode")] SkDisplayPropertySkyMode Mode, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDisplayProperty")] SkDisplayProperty Prop, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.ComAliasNameAttribute("TheSky6Library.SkDisplayPropertyItem")] SkDisplayPropertyItem Item, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object pVal);

        /// <summary>
        /// Takes no arguments and returns nothing, so the managed caller learns the outcome only
        /// through an exception raised from a failing HRESULT. It uses DispId 5, not 4, because
        /// each dispatch ID must match the server's type library rather than follow a sequence.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save();

        /// <summary>
        /// Takes no parameters, like Save, so nothing on the managed side chooses what is opened.
        /// Any choice is made by the COM object itself.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Open();

        /// <summary>
        /// DispIds 7 and 8 here, and 14 to 17 further down, are bound one-to-one to the server's
        /// members. Renumbering any of them would send the call to a different COM member or to
        /// none.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UpdateSolarSystem();

        /// <summary>
        /// Takes no parameters and returns nothing. Nothing in this class enforces an order between
        /// Refresh and the property setters or the other calls, so any required sequence is left to
        /// the caller and the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();

        /// <summary>
        /// Looks up an object by its name. ObjectName is marshalled as a BSTR, and the result comes
        /// back as the ObjectInformation COM interface, wrapped in a runtime callable wrapper. That
        /// wrapper keeps a reference on the COM object until it is released or garbage-collected.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ObjectInformation Find([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ObjectName);

        /// <summary>
        /// Returns the same ObjectInformation interface type as Find, but the target is chosen by
        /// two integer chart coordinates instead of a string. Integers are passed by value, so only
        /// whole-number positions can be requested.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ObjectInformation ClickFind([System.Runtime.InteropServices.InAttribute()] int StarChartX, [System.Runtime.InteropServices.InAttribute()] int StarChartY);

        /// <summary>
        /// Returns its result as a single VARIANT boxed in object rather than through typed out
        /// parameters. The managed signature fixes no shape for the result, so the caller must
        /// inspect its runtime type before extracting values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object StarChartXYToEquatorial([System.Runtime.InteropServices.InAttribute()] int StarChartX, [System.Runtime.InteropServices.InAttribute()] int StarChartY);

        /// <summary>
        /// Has the opposite signature to StarChartXYToEquatorial: two doubles in, one VARIANT out.
        /// StarChartXYToEquatorial accepts only ints, so any value taken from this method's result
        /// must be converted to int before it can be passed back, and a fraction is lost in that
        /// step. For example, 12.7 becomes 12 under a truncating cast or 13 under rounding.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object EquatorialToStarChartXY([System.Runtime.InteropServices.InAttribute()] double RA, [System.Runtime.InteropServices.InAttribute()] double Dec);
    }
    
    /// <summary>
    /// A second creatable COM class, with its own GUID and implementing ITheSky and TheSky.
    /// Construction goes through COM activation exactly as for StarChartClass, and Map is the only
    /// member declared on the class itself.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("61E7DDB5-61A1-11D5-B269-00E029418356")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class TheSkyClass : ITheSky, TheSky {
        
        /// <summary>
        /// DispId 8 here has no link to StarChartClass's Refresh, which also uses 8. Dispatch IDs
        /// are scoped to each COM interface, so matching numbers on two classes do not join the
        /// calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Map();
    }
    
    /// <summary>
    /// Keys for get_DocumentProperty and set_DocumentProperty. Values run from 0 to 180 with no
    /// gaps, one per member, and only the integer reaches the server. Inserting, removing or
    /// reordering a member would therefore make every later key address a different server setting,
    /// so any new member can only go after the existing ones.
    /// </summary>
    public enum SkDocumentProperty {
        
        /// <summary>
        /// Value 0 is default(SkDocumentProperty). An enum field or variable that is never assigned
        /// therefore selects this key, and a forgotten assignment reads or writes this setting
        /// instead of failing.
        /// </summary>
        skDocProp_Latitude = 0,
        
        skDocProp_Longitude = 1,
        
        skDocProp_Time_Zone = 2,
        
        skDocProp_ElevationInMeters = 3,
        
        skDocProp_DaylightSavingTimeIndex = 4,
        
        skDocProp_UseComputerClock = 5,
        
        skDocProp_StellarRecomputeInterval = 6,
        
        skDocProp_TimeSkipInterval = 7,
        
        skDocProp_PlanetRecomputeInterval = 8,
        
        skDocProp_JulianDateNow = 9,
        
        skDocProp_OrientationIndex = 10,
        
        skDocProp_PlotGSC = 11,
        
        skDocProp_PlotHipTyc = 12,
        
        skDocProp_PlotUCAC = 13,
        
        skDocProp_PlotUSNOA = 14,
        
        skDocProp_PlotUSNOSA = 15,
        
        skDocProp_PlotUSNOBFull = 16,
        
        skDocProp_PlotUSNOBSubset = 17,
        
        skDocProp_labels_on = 18,
        
        skDocProp_ext_opts = 19,
        
        skDocProp_ext_opts_comet = 20,
        
        skDocProp_NorthEastIndicator = 21,
        
        skDocProp_Mirror = 22,
        
        skDocProp_status_bar_opts = 23,
        
        skDocProp_nSpectralPercent = 24,
        
        skDocProp_NightVisionStarsRed = 25,
        
        skDocProp_nstell_gsc_opt = 26,
        
        skDocProp_ShowSpectralColors = 27,
        
        skDocProp_ScreenPopulationIndex = 28,
        
        skDocProp_ComputeProperMotion = 29,
        
        skDocProp_ProperMotionVectorLength = 30,
        
        skDocProp_TransparentMoon = 31,
        
        skDocProp_VirtualDisplayIndex = 32,
        
        skDocProp_ShowEarthShadow = 33,
        
        skDocProp_common_labels = 34,
        
        skDocProp_3DSolarSystemView = 35,
        
        skDocProp_LockedIndex = 36,
        
        skDocProp_ViewFromIndex = 37,
        
        skDocProp_TrailTypeIndex = 38,
        
        skDocProp_StartEq = 39,
        
        skDocProp_StartHz = 40,
        
        skDocProp_StartFW = 41,
        
        skDocProp_OrthographicProjection = 42,
        
        skDocProp_ShowRefractedHoizonToo = 43,
        
        skDocProp_cMWType = 44,
        
        skDocProp_ShowConstellations = 45,
        
        skDocProp_cShowHzPoleup = 46,
        
        skDocProp_nNSTGradient = 47,
        
        skDocProp_GridSpacingIndex = 48,
        
        skDocProp_RealModeHorizononDisplayTypeIndex = 49,
        
        skDocProp_GridRAIncrement = 50,
        
        skDocProp_GridDecIncrement = 51,
        
        skDocProp_extended_labels = 52,
        
        skDocProp_m_page_opts = 53,
        
        skDocProp_SAOPrefix = 54,
        
        skDocProp_NGCPrefix = 55,
        
        skDocProp_ICPrefix = 56,
        
        skDocProp_UGCPrefix = 57,
        
        skDocProp_CGCGPrefix = 58,
        
        skDocProp_GCVSPrefix = 59,
        
        skDocProp_ShowOverlappingCatalogs = 60,
        
        skDocProp_SkyDisplayPropertiesFileName = 61,
        
        skDocProp_ShowAtmosphericBackground = 62,
        
        skDocProp_LocationDescription = 63,
        
        skDocProp_UserRotateDegrees = 64,
        
        skDocProp_RealModeHorizononFileName = 65,
        
        skDocProp_AltitudeLimitFileName = 66,
        
        skDocProp_DecLimitFileName = 67,
        
        skDocProp_csLocationFileFileName = 68,
        
        skDocProp_plot_nst = 69,
        
        skDocProp_Recording = 70,
        
        skDocProp_bUSNORawUseVersion1 = 71,
        
        skDocProp_bFillScreen = 72,
        
        skDocProp_bHollowDeepSky = 73,
        
        skDocProp_AuxData = 74,
        
        skDocProp_nWideFieldProj = 75,
        
        skDocProp_bSSOnly = 76,
        
        skDocProp_SSOriginx = 77,
        
        skDocProp_SSOriginy = 78,
        
        skDocProp_SSOriginz = 79,
        
        skDocProp_SSdRho = 80,
        
        skDocProp_SSdTheta = 81,
        
        skDocProp_SSdPhi = 82,
        
        skDocProp_SSdDistanceAU = 83,
        
        skDocProp_SSbLineToEcliptic = 84,
        
        skDocProp_SScsLockedName = 85,
        
        skDocProp_SScsViewFromName = 86,
        
        skDocProp_StarPlotBrtCon = 87,
        
        skDocProp_RealModeHorizonIsVisible = 88,
        
        skDocProp_RealModeHorizonRPercent = 89,
        
        skDocProp_RealModeHorizonGPercent = 90,
        
        skDocProp_RealModeHorizonBPercent = 91,
        
        skDocProp_RealModeHorizonSilhouette = 92,
        
        skDocProp_RealModeHorizonGlowIsVisible = 93,
        
        skDocProp_RealModeHorizonRGlowOffset = 94,
        
        skDocProp_RealModeHorizonGGlowOffset = 95,
        
        skDocProp_RealModeHorizonBGlowOffset = 96,
        
        skDocProp_RealModeHorizondGlowAltitudeTop = 97,
        
        skDocProp_RealModeHorizondGlowAltitudeBottom = 98,
        
        skDocProp_RealModeConstellationGroupVisible = 99,
        
        skDocProp_RealModeConstellationROffset = 100,
        
        skDocProp_RealModeConstellationGOffset = 101,
        
        skDocProp_RealModeConstellationBOffset = 102,
        
        skDocProp_RealModeConstellationbOnlyNearCenter = 103,
        
        skDocProp_RealModeConstellationbBrightenNearCenter = 104,
        
        skDocProp_RealModeMilkyWayIsVisible = 105,
        
        skDocProp_RealModeMilkyWayROffset = 106,
        
        skDocProp_RealModeMilkyWayGOffset = 107,
        
        skDocProp_RealModeMilkyWayBOffset = 108,
        
        skDocProp_RealModeAtmosphereSunHaloVisible = 109,
        
        skDocProp_RealModeAtmosphereRSunHalo = 110,
        
        skDocProp_RealModeAtmosphereGSunHalo = 111,
        
        skDocProp_RealModeAtmosphereBSunHalo = 112,
        
        skDocProp_RealModeAtmosphereSunHaloDegrees = 113,
        
        skDocProp_RealModeAtmosphereMoonHaloVisible = 114,
        
        skDocProp_RealModeAtmosphereMoonHaloDegrees = 115,
        
        skDocProp_RealModeAtmosphereSunHzGlowVisible = 116,
        
        skDocProp_RealModeAtmosphereRSunHzGlow = 117,
        
        skDocProp_RealModeAtmosphereGSunHzGlow = 118,
        
        skDocProp_RealModeAtmosphereBSunHzGlow = 119,
        
        skDocProp_RealModeAtmospheredSunHzGlowDegrees = 120,
        
        skDocProp_RealModeAtmosphereCloudsVisible = 121,
        
        skDocProp_RealModeAtmosphereRCloud = 122,
        
        skDocProp_RealModeAtmosphereGCloud = 123,
        
        skDocProp_RealModeAtmosphereBCloud = 124,
        
        skDocProp_RealModeAtmospherebBackgroundIsVisible = 125,
        
        skDocProp_RealModeAtmospherenBackgroundR = 126,
        
        skDocProp_RealModeAtmospherenBackgroundG = 127,
        
        skDocProp_RealModeAtmospherenBackgroundB = 128,
        
        skDocProp_InPlaceImages = 129,
        
        skDocProp_ClipInPlace = 130,
        
        skDocProp_InPlaceBorders = 131,
        
        skDocProp_DefaultFrameSize = 132,
        
        skDocProp_ExtendLabels = 133,
        
        skDocProp_CatalogActive = 134,
        
        skDocProp_SmoothedStars = 135,
        
        skDocProp_bUseHalos = 136,
        
        skDocProp_nFntAdjust = 137,
        
        skDocProp_nSatAdjust = 138,
        
        skDocProp_nMaxBinAdjust = 139,
        
        skDocProp_dBrtAdjust = 140,
        
        skDocProp_dConAdjust = 141,
        
        skDocProp_dNarrowBrt = 142,
        
        skDocProp_dNarrowCon = 143,
        
        skDocProp_bDrawPMVectors = 144,
        
        skDocProp_bHorizonInPoleUp = 145,
        
        skDocProp_MosaicParms = 146,
        
        skDocProp_bUserDataVisible = 147,
        
        skDocProp_bConstlDrawings = 148,
        
        skDocProp_dFocusScale = 149,
        
        skDocProp_bOutline = 150,
        
        skDocProp_bLabel = 151,
        
        skDocProp_bGrid = 152,
        
        skDocProp_bClemHigh = 153,
        
        skDocProp_nMaskOpacity = 154,
        
        skDocProp_LayerInfo = 155,
        
        skDocProp_nLayerResX = 156,
        
        skDocProp_nLayerResY = 157,
        
        skDocProp_bResReset = 158,
        
        skDocProp_csLayerPrefix = 159,
        
        skDocProp_bDrawPaths = 160,
        
        skDocProp_nTimeCnt = 161,
        
        skDocProp_dTimeIncr = 162,
        
        skDocProp_dBrtAdjustChartMode = 163,
        
        skDocProp_dConAdjustChartMode = 164,
        
        skDocProp_nFntAdjustChartMode = 165,
        
        skDocProp_nSatAdjustChartMode = 166,
        
        skDocProp_dFocusScaleChartMode = 167,
        
        skDocProp_bRotateFOVToIlink = 168,
        
        skDocProp_m_dILinkPercent = 169,
        
        skDocProp_m_nILinkImageStatus = 170,
        
        skDocProp_m_bILinkImageKnowLink = 171,
        
        skDocProp_m_nILinkSearchType = 172,
        
        skDocProp_m_dILinkSearchScale = 173,
        
        skDocProp_m_bILinkShowImageFrame = 174,
        
        skDocProp_m_bILinkShowTelescopeFrame = 175,
        
        skDocProp_m_nILinkSearchRadius = 176,
        
        skDocProp_m_dILinkMatchPerc = 177,
        
        skDocProp_m_dILinkScaleToler = 178,
        
        skDocProp_m_bILinkAllowMirror = 179,
        
        /// <summary>
        /// Its value, 180, is also the number of members declared before it (0 through 179). A loop
        /// from 0 while below this value visits each earlier member exactly once.
        /// </summary>
        skDocProp_SDPIDLast = 180,
    }

    /// <summary>
    /// Values run from 0 to 189 with no gaps. None of the method signatures in this file takes this
    /// type. Wherever its values cross to COM they travel as plain integers, so the same rule
    /// against renumbering applies as for SkDocumentProperty.
    /// </summary>
    public enum SkObjectInformationProperty {
        
        /// <summary>
        /// The ten name slots, NAME1 through NAME10, take values 0 to 9, so name slot n has value n
        /// - 1. For example, NAME4 is 3 and NAME10 is 9. This is also the default value of the
        /// type.
        /// </summary>
        skObjInfoProp_NAME1 = 0,
        
        skObjInfoProp_NAME2 = 1,
        
        skObjInfoProp_NAME3 = 2,
        
        skObjInfoProp_NAME4 = 3,
        
        skObjInfoProp_NAME5 = 4,
        
        skObjInfoProp_NAME6 = 5,
        
        skObjInfoProp_NAME7 = 6,
        
        skObjInfoProp_NAME8 = 7,
        
        skObjInfoProp_NAME9 = 8,
        
        skObjInfoProp_NAME10 = 9,
        
        /// <summary>
        /// CATALOGID follows directly after the ten name slots at 10, so the name block ends at 9
        /// and the keys that follow continue from here without gaps.
        /// </summary>
        skObjInfoProp_CATALOGID = 10,
        
        skObjInfoProp_ALL_INFO = 11,
        
        skObjInfoProp_CO_NAME = 12,
        
        skObjInfoProp_RISE_SET_INFO = 13,
        
        skObjInfoProp_STAR_SPECTRAL = 14,
        
        skObjInfoProp_STAR_BAYER_FLAMSTEED = 15,
        
        skObjInfoProp_SATELLITE_NAME = 16,
        
        skObjInfoProp_SATELLITE_TLE1 = 17,
        
        skObjInfoProp_SATELLITE_TLE2 = 18,
        
        skObjInfoProp_SOURCE_CATALOG = 19,
        
        /// <summary>
        /// DB_FIELD_n has value 20 + n, so DB_FIELD_7 is 27 and DB_FIELD_15 is 35. Unlike the name
        /// slots, these suffixes start at 0, so the suffix and the offset from 20 are the same
        /// number.
        /// </summary>
        skObjInfoProp_DB_FIELD_0 = 20,
        
        skObjInfoProp_DB_FIELD_1 = 21,
        
        skObjInfoProp_DB_FIELD_2 = 22,
        
        skObjInfoProp_DB_FIELD_3 = 23,
        
        skObjInfoProp_DB_FIELD_4 = 24,
        
        skObjInfoProp_DB_FIELD_5 = 25,
        
        skObjInfoProp_DB_FIELD_6 = 26,
        
        skObjInfoProp_DB_FIELD_7 = 27,
        
        skObjInfoProp_DB_FIELD_8 = 28,
        
        skObjInfoProp_DB_FIELD_9 = 29,
        
        skObjInfoProp_DB_FIELD_10 = 30,
        
        skObjInfoProp_DB_FIELD_11 = 31,
        
        skObjInfoProp_DB_FIELD_12 = 32,
        
        skObjInfoProp_DB_FIELD_13 = 33,
        
        skObjInfoProp_DB_FIELD_14 = 34,
        
        skObjInfoProp_DB_FIELD_15 = 35,
        
        skObjInfoProp_TEXT_LINE = 36,
        
        skObjInfoProp_DATE = 37,
        
        skObjInfoProp_TIME = 38,
        
        skObjInfoProp_OBSERVING_NOTES = 39,
        
        skObjInfoProp_CATID = 40,
        
        skObjInfoProp_OBJECTTYPE = 41,
        
        skObjInfoProp_STAR_ID = 42,
        
        skObjInfoProp_STAR_GSC_BLOCK = 43,
        
        skObjInfoProp_STAR_GSC_NUM = 44,
        
        skObjInfoProp_INDEX = 45,
        
        skObjInfoProp_NGC_IC_NEG_ID = 46,
        
        skObjInfoProp_SKIP_INDEX = 47,
        
        skObjInfoProp_NST_FIELD_CNT = 48,
        
        skObjInfoProp_PERINFO_TEXTPOSN = 49,
        
        skObjInfoProp_ACTIVE = 50,
        
        skObjInfoProp_SATELLITE_ECLIPSED = 51,
        
        skObjInfoProp_SATELLITE_IS_EXT = 52,
        
        skObjInfoProp_CATALOG = 53,
        
        /// <summary>
        /// From here the members continue the same +1 sequence, so any member's value can be found
        /// by counting from its neighbours. For example, RA_NOW is 54, so DEC_NOW is 55.
        /// </summary>
        skObjInfoProp_RA_NOW = 54,
        
        skObjInfoProp_DEC_NOW = 55,
        
        skObjInfoProp_RA_2000 = 56,
        
        skObjInfoProp_DEC_2000 = 57,
        
        skObjInfoProp_AZM = 58,
        
        skObjInfoProp_ALT = 59,
        
        skObjInfoProp_MAJ_AXIS_MINS = 60,
        
        skObjInfoProp_MIN_AXIS_MINS = 61,
        
        skObjInfoProp_EARTH_DIST_KM = 62,
        
        skObjInfoProp_SUN_DIST_AU = 63,
        
        skObjInfoProp_PA = 64,
        
        skObjInfoProp_MAG = 65,
        
        skObjInfoProp_PHASE_PERC = 66,
        
        skObjInfoProp_RISE_TIME = 67,
        
        skObjInfoProp_TRANSIT_TIME = 68,
        
        skObjInfoProp_SET_TIME = 69,
        
        skObjInfoProp_HA_HOURS = 70,
        
        skObjInfoProp_AIR_MASS = 71,
        
        skObjInfoProp_STAR_MAGB = 72,
        
        skObjInfoProp_STAR_MAGV = 73,
        
        skObjInfoProp_STAR_MAGR = 74,
        
        skObjInfoProp_SCREEN_X = 75,
        
        skObjInfoProp_SCREEN_Y = 76,
        
        skObjInfoProp_RA_RATE_ASPERSEC = 77,
        
        skObjInfoProp_DEC_RATE_ASPERSEC = 78,
        
        skObjInfoProp_ALT_RATE_ASPERSEC = 79,
        
        skObjInfoProp_AZIM_RATE_ASPERSEC = 80,
        
        skObjInfoProp_AZIM_RISE_DEGS = 81,
        
        skObjInfoProp_AZIM_SET_DEGS = 82,
        
        skObjInfoProp_MPL_ACTIVE = 83,
        
        skObjInfoProp_MPL_EPOCH_M = 84,
        
        skObjInfoProp_MPL_EPOCH_D = 85,
        
        skObjInfoProp_MPL_EPOCH_Y = 86,
        
        skObjInfoProp_MPL_MA = 87,
        
        skObjInfoProp_MPL_ECCENT = 88,
        
        skObjInfoProp_MPL_SEMIMAJOR = 89,
        
        skObjInfoProp_MPL_INCLIN = 90,
        
        skObjInfoProp_MPL_LAN = 91,
        
        skObjInfoProp_MPL_LONG_PERI = 92,
        
        skObjInfoProp_MPL_ECLIP = 93,
        
        skObjInfoProp_MPL_MAGPARM1 = 94,
        
        skObjInfoProp_MPL_MAGPARM2 = 95,
        
        skObjInfoProp_COMET_PERIH_M = 96,
        
        skObjInfoProp_COMET_PERIH_D = 97,
        
        skObjInfoProp_COMET_PERIH_Y = 98,
        
        skObjInfoProp_COMET_ECCENT = 99,
        
        skObjInfoProp_COMET_PERIDIST = 100,
        
        skObjInfoProp_COMET_INCLIN = 101,
        
        skObjInfoProp_COMET_LAN = 102,
        
        skObjInfoProp_COMET_LONG_PERI = 103,
        
        skObjInfoProp_COMET_ECLIP = 104,
        
        skObjInfoProp_COMET_MAGPARM1 = 105,
        
        skObjInfoProp_COMET_MAGPARM2 = 106,
        
        skObjInfoProp_PLANET_SHELIO_L = 107,
        
        skObjInfoProp_PLANET_SHELIO_B = 108,
        
        skObjInfoProp_PLANET_SHELIO_R = 109,
        
        skObjInfoProp_PLANET_SGEO_L = 110,
        
        skObjInfoProp_PLANET_SGEO_B = 111,
        
        skObjInfoProp_PLANET_SGEO_R = 112,
        
        skObjInfoProp_PLANET_SGEOMEAN_L = 113,
        
        skObjInfoProp_PLANET_SGEOMEAN_B = 114,
        
        skObjInfoProp_PLANET_SGEOMEAN_R = 115,
        
        skObjInfoProp_PLANET_TRUE_RA = 116,
        
        skObjInfoProp_PLANET_TRUE_DEC = 117,
        
        skObjInfoProp_PLANET_ALTWREFRACT = 118,
        
        skObjInfoProp_PLANET_APPMAG = 119,
        
        skObjInfoProp_PLANET_APPANGDIAM = 120,
        
        skObjInfoProp_MOON_TRUE_ECLIP_L = 121,
        
        skObjInfoProp_MOON_TRUE_ECLIP_B = 122,
        
        skObjInfoProp_MOON_TRUE_ECLIP_R = 123,
        
        skObjInfoProp_MOON_PARALLAX = 124,
        
        skObjInfoProp_MOON_ANGDIAM = 125,
        
        skObjInfoProp_MOON_DIST_KM = 126,
        
        skObjInfoProp_MOON_TRUE_EQ_RA = 127,
        
        skObjInfoProp_MOON_TRUE_EQ_DEC = 128,
        
        skObjInfoProp_MOON_TOPO_ANG_DIAM = 129,
        
        skObjInfoProp_MOON_ALT_WREFRACT = 130,
        
        skObjInfoProp_MOON_TOTAL_LIBR_L = 131,
        
        skObjInfoProp_MOON_TOTAL_LIBR_B = 132,
        
        skObjInfoProp_MOON_OPTICAL_LIBR_L = 133,
        
        skObjInfoProp_MOON_OPTICAL_LIBR_B = 134,
        
        skObjInfoProp_MOON_PHYS_LIBR_L = 135,
        
        skObjInfoProp_MOON_PHYS_LIBR_B = 136,
        
        skObjInfoProp_MOON_POS_ANGLE = 137,
        
        skObjInfoProp_MOON_PHASE_ANGLE = 138,
        
        skObjInfoProp_MOON_PABL = 139,
        
        skObjInfoProp_SUN_POS_ANGLE = 140,
        
        skObjInfoProp_SUN_HELIO_LONG = 141,
        
        skObjInfoProp_SUN_HELIO_LAT = 142,
        
        skObjInfoProp_DECL_SUN = 143,
        
        skObjInfoProp_DECL_EARTH = 144,
        
        skObjInfoProp_POLAR_DIAM = 145,
        
        skObjInfoProp_LCM_I = 146,
        
        skObjInfoProp_LCM_II = 147,
        
        skObjInfoProp_MARS_DEFECT_ILLUM = 148,
        
        skObjInfoProp_JUPITER_CRCT_PHASE = 149,
        
        skObjInfoProp_SATURN_ARING_AXIS = 150,
        
        skObjInfoProp_SATURN_BRING_AXIS = 151,
        
        skObjInfoProp_SAT_JD = 152,
        
        skObjInfoProp_SAT_LAT = 153,
        
        skObjInfoProp_SAT_LON = 154,
        
        skObjInfoProp_SAT_EARTH_ALT = 155,
        
        skObjInfoProp_SAT_RANGE = 156,
        
        skObjInfoProp_SAT_RANGE_RATE = 157,
        
        skObjInfoProp_SAT_DEPTH_EC = 158,
        
        skObjInfoProp_STAR_PARALLAX = 159,
        
        skObjInfoProp_STAR_PM_RA = 160,
        
        skObjInfoProp_STAR_PM_DEC = 161,
        
        skObjInfoProp_STAR_POS_ERR_RA = 162,
        
        skObjInfoProp_STAR_POS_ERR_DEC = 163,
        
        skObjInfoProp_STAR_POS_ERR_PRLX = 164,
        
        skObjInfoProp_STAR_PM_POS_ERR_RA = 165,
        
        skObjInfoProp_STAR_PM_POS_ERR_DEC = 166,
        
        skObjInfoProp_TWIL_CIVIL_START = 167,
        
        skObjInfoProp_TWIL_CIVIL_END = 168,
        
        skObjInfoProp_TWIL_NAUT_START = 169,
        
        skObjInfoProp_TWIL_NAUT_END = 170,
        
        skObjInfoProp_TWIL_ASTRON_START = 171,
        
        skObjInfoProp_TWIL_ASTRON_END = 172,
        
        skObjInfoProp_SIDEREAL = 173,
        
        skObjInfoProp_JUL_DATE = 174,
        
        skObjInfoProp_CLICK_DIST = 175,
        
        skObjInfoProp_POINT3D_X = 176,
        
        skObjInfoProp_POINT3D_Y = 177,
        
        skObjInfoProp_POINT3D_Z = 178,
        
        skObjInfoProp_FRAME_SIZE_MINS = 179,
        
        skObjInfoProp_SUN_DIST_LY = 180,
        
        skObjInfoProp_DIST_PARSEC = 181,
        
        skObjInfoProp_SCALE_ASPIX = 182,
        
        skObjInfoProp_HEIGHT = 183,
        
        skObjInfoProp_WIDTH = 184,
        
        skObjInfoProp_UMBRA_RAD = 185,
        
        skObjInfoProp_PENUMBRA_RAD = 186,
        
        skObjInfoProp_ANG_SEP_PRIOR = 187,
        
        skObjInfoProp_PA_PRIOR = 188,
        
        /// <summary>
        /// COUNT equals the number of members before it (values 0 through 188). Casting each int
        /// from 0 up to, but not including, COUNT covers every other member exactly once, ending
        /// with 188, which is PA_PRIOR.
        /// </summary>
        skObjInfoProp_COUNT = 189,
    }

    /// <summary>
    /// Nine members numbered 0 through 8 with no gaps. Only the integer is transmitted when a value
    /// of this type is passed, so member order carries meaning just as in the other enums.
    /// </summary>
    public enum SkUtilsSexagesimalFormat {
        
        /// <summary>
        /// Value 0 makes this the default of the type. An unassigned SkUtilsSexagesimalFormat
        /// selects FMT_DMS rather than causing an error.
        /// </summary>
        FMT_DMS = 0,
        
        FMT_DMS_SIGN = 1,
        
        FMT_DMS_NS = 2,
        
        FMT_DMS_EW = 3,
        
        FMT_HMS = 4,
        
        FMT_TIME = 5,
        
        FMT_DMS_MINIM = 6,
        
        FMT_COMMAS = 7,
        
        FMT_NOCOMMAS = 8,
    }

    /// <summary>
    /// Each member's value is one less than the number in its name: SSF_THREE is 2 and SSF_EIGHT is
    /// 7. To turn a digit count n into this enum, cast n - 1, which is valid for n from 1 to 8. A
    /// cast of 0 - 1 or 9 - 1 still compiles but gives an unnamed value (-1 or 8).
    /// </summary>
    public enum SkUtilsSexagesimalSigFigs {
        
        /// <summary>
        /// SSF_ONE is the default value of the type, because its value is 0. An unset field of this
        /// type therefore means one, not zero.
        /// </summary>
        SSF_ONE = 0,
        
        SSF_TWO = 1,
        
        SSF_THREE = 2,
        
        SSF_FOUR = 3,
        
        SSF_FIVE = 4,
        
        SSF_SIX = 5,
        
        SSF_SEVEN = 6,
        
        /// <summary>
        /// SSF_EIGHT, at 7, is the highest named value. Converting a count of 9 or more with the n
        /// - 1 rule goes past it, and C# does not reject the result at run time.
        /// </summary>
        SSF_EIGHT = 7,
    }
}
