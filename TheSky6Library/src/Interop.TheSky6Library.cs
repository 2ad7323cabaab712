namespace TheSky6Library
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;
	using System.Security;


	[Guid("58D5200A-8C26-11D1-9F16-006008153776")]
	[TypeLibType(4096)]
	[InterfaceType(2)]
	[ComImport()]
	public interface IRASServerApp
	{
		[DispId(2)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		int StartUp([In] int lVal);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		int ShutDown([In] int lVal);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		int Abort();

		[DispId(5)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		int GetVisible(ref int plVisible);

		[DispId(6)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		int SetVisible([In] int lVisible);

		[DispId(7)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		int GetOptions(ref int plOptions);

		[DispId(8)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		int SetOptions([In] int lOptions);

		[DispId(9)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		int Quit([In] int lVal);
	}

	
	[Guid("4C8BE953-B2CD-11D5-B28B-00E029418356")]
	[TypeLibType(4160)]
	[ComImport()]
	public interface IRaven
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SlewToAndTrack([In] double dRA, [In] double dDec, [In][MarshalAs(UnmanagedType.BStr)] string lpszObjectName);

		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SlewDomeToTelescope();
	}

	
	[Guid("1866D9C9-C0CB-4D56-AD7D-B670C23EA1F7")]
	[TypeLibType(4160)]
	[ComImport()]
	public interface IStarChart
	{
		[DispId(2)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_DocumentProperty([In][ComAliasName("TheSky6Library.SkDocumentProperty")] SkDocumentProperty Which);

		[DispId(2)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void set_DocumentProperty([In][ComAliasName("TheSky6Library.SkDocumentProperty")] SkDocumentProperty Which, [In][MarshalAs(UnmanagedType.Struct)] object pVal);

		[DispId(3)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_DisplayProperty([In][ComAliasName("TheSky6Library.SkDisplayPropertyObjectType")] SkDisplayPropertyObjectType nIndex, [In][ComAliasName("TheSky6Library.SkDisplayPropertySkyMode")] SkDisplayPropertySkyMode Mode, [In][ComAliasName("TheSky6Library.SkDisplayProperty")] SkDisplayProperty Prop, [In][ComAliasName("TheSky6Library.SkDisplayPropertyItem")] SkDisplayPropertyItem Item);

		[DispId(3)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void set_DisplayProperty([In][ComAliasName("TheSky6Library.SkDisplayPropertyObjectType")] SkDisplayPropertyObjectType nIndex, [In][ComAliasName("TheSky6Library.SkDisplayPropertySkyMode")] SkDisplayPropertySkyMode Mode, [In][ComAliasName("TheSky6Library.SkDisplayProperty")] SkDisplayProperty Prop, [In][ComAliasName("TheSky6Library.SkDisplayPropertyItem")] SkDisplayPropertyItem Item, [In][MarshalAs(UnmanagedType.Struct)] object pVal);

		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Save();

		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Open();

		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void UpdateSolarSystem();

		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Refresh();

		[DispId(14)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ObjectInformation Find([In][MarshalAs(UnmanagedType.BStr)] string ObjectName);

		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ObjectInformation ClickFind([In] int StarChartX, [In] int StarChartY);

		[DispId(16)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object StarChartXYToEquatorial([In] int StarChartX, [In] int StarChartY);

		[DispId(17)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object EquatorialToStarChartXY([In] double RA, [In] double Dec);
	}

	
	[Guid("61E7DDB4-61A1-11D5-B269-00E029418356")]
	[TypeLibType(4160)]
	[ComImport()]
	public interface ITheSky
	{
		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Map();
	}


	[Guid("5A87EDB2-9C41-40C7-8173-3FD217F1F1F6")]
	[TypeLibType(4160)]
	[ComImport()]
	public interface ITheSkyRASCOMTele
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Connect();

		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Disconnect();

		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetRaDec();

		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SlewToRaDec([In] double dRA, [In] double dDec, [In][MarshalAs(UnmanagedType.BStr)] string lpszObjectName);

		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetAzAlt();

		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SlewToAzAlt([In] double dAz, [In] double dAlt, [In][MarshalAs(UnmanagedType.BStr)] string lpszObjectName);

		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Abort();

		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Jog([In] double dJogAmtInMins, [In][MarshalAs(UnmanagedType.BStr)] string lpszDirection);

		[DispId(16)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetTracking([In] int lOn, [In] int lIgnoreRates, [In] double dRaRate, [In] double dDecRate);

		[DispId(20)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Park();

		[DispId(22)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Sync([In] double dRA, [In] double dDec, [In][MarshalAs(UnmanagedType.BStr)] string lpszObjectName);

		[DispId(23)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetParkPosition();

		[DispId(24)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void FocusInSlow();

		[DispId(25)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void FocusOutSlow();

		[DispId(26)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void FocusInFast();

		[DispId(27)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void FocusOutFast();

		[DispId(35)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CommutateMotors();

		[DispId(36)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void FindHome();
	}


	[Guid("BBBE047B-4C7D-4154-8FB0-1A9193135756")]
	[TypeLibType(4160)]
	[ComImport()]
	public interface ITheSkyRASCOMTheSky
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Connect();

		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Disconnect();

		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Abort();

		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetObjectRaDec([In][MarshalAs(UnmanagedType.BStr)] string lpszObjectName);

		[DispId(14)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetObjectRaDec2000([In][MarshalAs(UnmanagedType.BStr)] string lpszObjectName);


		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetObjectAzAlt([In][MarshalAs(UnmanagedType.BStr)] string lpszObjectName);

		[DispId(20)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetWhenWhere([In] double dJulianDay, [In] int lDSTOption, [In] int lUseSystemClock, [In][MarshalAs(UnmanagedType.BStr)] string lpszDescription, [In] double dLongitude, [In] double dLatitude, [In] double dTimeZone, [In] double dElevation);

		[DispId(22)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ImageLink([In] double dRa2000, [In] double dDec2000, [In] double dImageScale);

		[DispId(23)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AutoMap();

		[DispId(24)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ConnectDome();

		[DispId(25)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CoupleDome();

		[DispId(26)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Quit();

		[DispId(27)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void DisconnectTelescope();

		[DispId(28)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void DisconnectDome();

		[DispId(29)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetTelescopeParkPosition();
	}


	[Guid("A92DA0AB-478D-11D4-B212-00E029418356")]
	[TypeLibType(4160)]
	[ComImport()]
	public interface ITheSkyWeb
	{
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string CreateStarChart([In] double dJD, [In][ComAliasName("TheSky6Library.enumTSWC")] enumTSWC Cmd, [In] int lUserId, [In] double dLat, [In] double dLong, [In] double dTimeZone, [In] int nW, [In] int nH, [In][MarshalAs(UnmanagedType.BStr)] string bstrLogicalPath);

		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: ComAliasName("TheSky6Library.enumTSWC")]
		enumTSWC MapCmdTextToTSWC([In][MarshalAs(UnmanagedType.BStr)] string bstrText);

		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SlewToObject([In][MarshalAs(UnmanagedType.BStr)] string bstrObjectName);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Sleep([In] int lMilliSeconds);

		[DispId(22)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		double GetThisDayJDAt([In] double dHours, [In] double dTimeZone);

		[DispId(24)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AbortSlew();
	}
}
