namespace TheSky6Library
{
    using System.Runtime.InteropServices;

    // Coclass interfaces, event interfaces and the dispatch interfaces that the *Class types
    // implement. The I-interfaces below that have no published GUID in this project carry GUIDs
    // of their own; COM objects of TheSky6 cannot be created without TheSky6 on Windows.

    [ComImport, Guid("A92DA0AB-478D-11D4-B212-00E029418356"), CoClass(typeof(TheSkyWebClass))]
    public interface TheSkyWeb : ITheSkyWeb { }

    [ComImport, Guid("61E7DDB4-61A1-11D5-B269-00E029418356"), CoClass(typeof(TheSkyClass))]
    public interface TheSky : ITheSky { }

    [ComImport, Guid("1866D9C9-C0CB-4D56-AD7D-B670C23EA1F7"), CoClass(typeof(StarChartClass))]
    public interface StarChart : IStarChart { }

    [ComImport, Guid("F2B7C3A0-3427-4ACD-9705-5362B02A35F1"), CoClass(typeof(UtilsClass))]
    public interface Utils : IUtils { }

    [ComImport, Guid("BBBE047B-4C7D-4154-8FB0-1A9193135756"), CoClass(typeof(TheSkyRASCOMTheSkyClass))]
    public interface TheSkyRASCOMTheSky : ITheSkyRASCOMTheSky, _ITheSkyRASCOMTheSkyEvents_Event { }

    [ComImport, Guid("5A87EDB2-9C41-40C7-8173-3FD217F1F1F6"), CoClass(typeof(TheSkyRASCOMTeleClass))]
    public interface TheSkyRASCOMTele : ITheSkyRASCOMTele, _ITheSkyRASCOMTeleEvents_Event { }

    [ComImport, Guid("4C8BE953-B2CD-11D5-B28B-00E029418356"), CoClass(typeof(RavenClass))]
    public interface Raven : IRaven, _IRavenEvents_Event { }

    [ComImport, Guid("58D5200A-8C26-11D1-9F16-006008153776"), CoClass(typeof(RASServerAppClass))]
    public interface RASServerApp : IRASServerApp { }

    [ComImport, Guid("06171689-4A3D-498D-80FE-F0F04FBF4F95"), CoClass(typeof(ImageLink3Class))]
    public interface ImageLink3 : IImageLink3, _IImageLink3Events_Event { }

    [ComImport, Guid("3716455C-9476-40A9-A4C7-F77ABCD7D800"), CoClass(typeof(ImageLinkStarsClass))]
    public interface ImageLinkStars : IImageLinkStars { }

    [ComImport, Guid("DF396922-9A60-4E79-ABAE-B6ED4D0BA4B5"), CoClass(typeof(MyFOVsClass))]
    public interface MyFOVs : IMyFOVs, _IMyFOVsEvents_Event { }

    [ComImport, Guid("08996993-0330-4A69-992A-50859D331DEB"), CoClass(typeof(ObjectInformationClass))]
    public interface ObjectInformation : IObjectInformation, _IObjectInformationEvents_Event { }

    public interface _ITheSkyRASCOMTheSkyEvents_Event { }

    public interface _ITheSkyRASCOMTeleEvents_Event { }

    public interface _IRavenEvents_Event { }

    public interface _IImageLink3Events_Event { }

    public interface _IMyFOVsEvents_Event { }

    public interface _IObjectInformationEvents_Event { }

    [ComImport, Guid("06171689-4A3D-498D-80FE-F0F04FBF4F95"), TypeLibType(4160)]
    public interface IImageLink3
    {
        [DispId(1)]
        void SetImageStars([MarshalAs(UnmanagedType.Struct)] object Stars);
        [DispId(2)]
        void ImageLink([In] double dScale, [In] double dRa2000, [In] double dDec2000);
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetLinkedStars();
        [DispId(4)]
        void SetImageSize([In] int lWidth, [In] int lHeight);
    }

    [ComImport, Guid("3716455C-9476-40A9-A4C7-F77ABCD7D800"), TypeLibType(4160)]
    public interface IImageLinkStars
    {
        [DispId(1)]
        void GetCount(ref int plCount);
        [DispId(2)]
        void GetStar([In] int lIndex, ref double pdRA2000, ref double pdDec2000, ref double pdPosErr, ref int plGSCBlock, ref int plGSCNum, ref int plCatId, ref int plStarRectLeft, ref int plStarRectRight, ref int plStarRectTop, ref int plStarRectBottom, ref int plMag);
        [DispId(3)]
        void ImageLink([In] double dScale, [In] double dRa2000, [In] double dDec2000);
    }

    [ComImport, Guid("DF396922-9A60-4E79-ABAE-B6ED4D0BA4B5"), TypeLibType(4160)]
    public interface IMyFOVs
    {
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Name([In] int Index);
        [DispId(4)]
        void Fill([In] __MIDL_IMyFOVs_0004 __MIDL_0010, [In] __MIDL_IMyFOVs_0003 __MIDL_0011, [In] __MIDL_IMyFOVs_0001 __MIDL_0012);
    }

    [ComImport, Guid("08996993-0330-4A69-992A-50859D331DEB"), TypeLibType(4160)]
    public interface IObjectInformation
    {
        [DispId(3)]
        int get_PropertyApplies([In] SkObjectInformationProperty Index);
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_PropertyName([In] SkObjectInformationProperty Index);
    }

    public enum enumTSWC { }
}
