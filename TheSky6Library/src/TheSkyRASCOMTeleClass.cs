/*
 * Lets managed code create and drive a COM telescope object: connecting, reading and slewing to
 * positions, jogging, tracking, parking, syncing, focusing, commutating and homing. Constructing
 * the class makes the runtime create the COM class registered under the Guid. Each extern method
 * has no managed body, so the runtime forwards the call to that object, and a failing HRESULT
 * comes back as an exception. Every method here returns void, so no call hands a position or
 * status back through its signature. Events arrive through the source interface named in the class
 * attributes.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TheSky6Library
{
    /// <summary>
    /// TypeLibType(2) is the can-create flag. ComSourceInterfaces names the event interface, and
    /// the trailing double \0 closes that list. If no class is registered under this Guid,
    /// construction throws a COMException.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(2), Guid("554AE1A0-4019-40E5-97C9-E6EDEB7C8E46"), ComSourceInterfaces("TheSky6Library._ITheSkyRASCOMTeleEvents\0\0")]
    public class TheSkyRASCOMTeleClass : ITheSkyRASCOMTele, TheSkyRASCOMTele, _ITheSkyRASCOMTeleEvents_Event
    {
        // Methods
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void Connect();
        /// <summary>
        /// DispIds here are not contiguous (1, 3, 4, 7, 8, 11, ...). Late-bound callers look
        /// members up by these numbers, so an id must not be renumbered to close a gap.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void Disconnect();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        public extern virtual void GetRaDec();
        /// <summary>
        /// The object name is marshalled as a BSTR and marked In only, so changes made on the COM
        /// side are not copied back.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void SlewToRaDec([In] double dRA, [In] double dDec, [MarshalAs(UnmanagedType.BStr), In] string lpszObjectName);
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void GetAzAlt();
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void SlewToAzAlt([In] double dAz, [In] double dAlt, [MarshalAs(UnmanagedType.BStr), In] string lpszObjectName);
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void Abort();
        /// <summary>
        /// The amount is a double and the direction a BSTR string, so the accepted direction values
        /// are decided by the COM object, not by a managed enum.
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void Jog([In] double dJogAmtInMins, [MarshalAs(UnmanagedType.BStr), In] string lpszDirection);
        /// <summary>
        /// 0x10 is 16. Both switches are passed as 32-bit ints rather than bools, so the caller
        /// chooses the numeric values sent.
        /// </summary>
        [DispId(0x10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void SetTracking([In] int lOn, [In] int lIgnoreRates, [In] double dRaRate, [In] double dDecRate);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        public extern virtual void Park();
        /// <summary>
        /// 0x16 is 22. Sync takes the same three arguments, in the same order, as SlewToRaDec.
        /// </summary>
        [DispId(0x16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void Sync([In] double dRA, [In] double dDec, [MarshalAs(UnmanagedType.BStr), In] string lpszObjectName);
        [DispId(0x17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void SetParkPosition();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x18)]
        public extern virtual void FocusInSlow();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x19)]
        public extern virtual void FocusOutSlow();
        [DispId(0x1a)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public extern virtual void FocusInFast();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x1b)]
        public extern virtual void FocusOutFast();
        /// <summary>
        /// 0x23 is 35 and the next id, 0x24, is 36, after a gap that follows 0x1b (27).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x23)]
        public extern virtual void CommutateMotors();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x24)]
        public extern virtual void FindHome();
    }
}
