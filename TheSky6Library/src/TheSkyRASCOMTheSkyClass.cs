/*
 * Wraps a COM sky-chart object so managed code can connect to it, look up a named object's
 * coordinates, set observing time and place, link or map images, connect and couple a dome,
 * disconnect devices and quit the program. Creating the class makes the runtime instantiate the
 * COM class under the Guid. Every extern member then forwards its call there, and a failing
 * HRESULT surfaces as an exception. The lookups return void, so any coordinates they find are not
 * handed back by these calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TheSky6Library
{
    /// <summary>
    /// Events from the COM object reach managed handlers through _ITheSkyRASCOMTheSkyEvents_Event,
    /// the interface listed in ComSourceInterfaces. TypeLibType(2) marks the class as creatable.
    /// </summary>
    [ComImport, Guid("391E4231-80B9-4A42-9284-6BD621755886"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("TheSky6Library._ITheSkyRASCOMTheSkyEvents\0\0"), TypeLibType(2)]
    public class TheSkyRASCOMTheSkyClass : ITheSkyRASCOMTheSky, TheSkyRASCOMTheSky, _ITheSkyRASCOMTheSkyEvents_Event
    {
        // Methods
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void Connect();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        public extern virtual void Disconnect();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(10)]
        public extern virtual void Abort();
        /// <summary>
        /// The three lookups, ids 11, 14 and 15, each take a single In-only BSTR object name.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void GetObjectRaDec([MarshalAs(UnmanagedType.BStr), In] string lpszObjectName);
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void GetObjectRaDec2000([In, MarshalAs(UnmanagedType.BStr)] string lpszObjectName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        public extern virtual void GetObjectAzAlt([In, MarshalAs(UnmanagedType.BStr)] string lpszObjectName);
        /// <summary>
        /// DispId 20 passes these eight arguments positionally, so their declared order must stay
        /// as it is. Two of them are 32-bit int options rather than doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        public extern virtual void SetWhenWhere([In] double dJulianDay, [In] int lDSTOption, [In] int lUseSystemClock, [In, MarshalAs(UnmanagedType.BStr)] string lpszDescription, [In] double dLongitude, [In] double dLatitude, [In] double dTimeZone, [In] double dElevation);
        /// <summary>
        /// 0x16 is 22. Ids 0x16 through 0x1d (22 to 29) run without gaps from here to the end of
        /// the class.
        /// </summary>
        [DispId(0x16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void ImageLink([In] double dRa2000, [In] double dDec2000, [In] double dImageScale);
        [DispId(0x17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void AutoMap();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x18)]
        public extern virtual void ConnectDome();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x19)]
        public extern virtual void CoupleDome();
        [DispId(0x1a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void Quit();
        [DispId(0x1b)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void DisconnectTelescope();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x1c)]
        public extern virtual void DisconnectDome();
        [DispId(0x1d)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void SetTelescopeParkPosition();
    }
}
