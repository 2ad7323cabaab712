/*
 * Wraps a COM class that renders a star chart and returns a string, maps command text to an
 * enumTSWC value, slews to a named object, sleeps, computes a double from an hour and a time zone,
 * and aborts a slew. No ComSourceInterfaces attribute is present, so this class exposes no COM
 * events.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TheSky6Library
{
    [ComImport, TypeLibType(2), Guid("A92DA0AC-478D-11D4-B212-00E029418356"), ClassInterface(ClassInterfaceType.None)]
    public class TheSkyWebClass : ITheSkyWeb, TheSkyWeb
    {
        // Methods
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        public extern virtual string CreateStarChart([In] double dJD, [In, ComAliasName("TheSky6Library.enumTSWC")] enumTSWC Cmd, [In] int lUserId, [In] double dLat, [In] double dLong, [In] double dTimeZone, [In] int nW, [In] int nH, [In, MarshalAs(UnmanagedType.BStr)] string bstrLogicalPath);
        /// <summary>
        /// The enumTSWC returned here has the same type as the Cmd parameter of CreateStarChart, so
        /// it can be passed straight into it.
        /// </summary>
        [return: ComAliasName("TheSky6Library.enumTSWC")]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual enumTSWC MapCmdTextToTSWC([In, MarshalAs(UnmanagedType.BStr)] string bstrText);
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void SlewToObject([In, MarshalAs(UnmanagedType.BStr)] string bstrObjectName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        public extern virtual void Sleep([In] int lMilliSeconds);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x16)]
        public extern virtual double GetThisDayJDAt([In] double dHours, [In] double dTimeZone);
        [DispId(0x18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void AbortSlew();
    }
}
