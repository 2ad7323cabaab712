// Stand-in for the ASCOM telescope hub ("Hub.Telescope"), which the program makes with
// CreateObject when Def_Scope_Type is "ASCOM". It has the members Class_Telescope calls and keeps
// a mount's state: position, tracking, park and slews. The site is at the latitude in
// HUB_LATITUDE (degrees, 45 when unset) on the Greenwich meridian. Tracking keeps RA/Dec fixed;
// without it the mount keeps its Alt/Az. Park goes to Alt 0, Az 180 and home to the pole; a
// synchronous slew arrives at once, an asynchronous one after two seconds.
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Hub
{
    [ProgId("Hub.Telescope"), ComVisible(true)]
    public class Telescope
    {
        const double ParkAlt = 0, ParkAz = 180;
        readonly double latitude;
        bool tracking, connected;
        double alt = ParkAlt, az = ParkAz, ra, dec;       // Alt/Az when not tracking, RA/Dec when tracking
        double targetAlt = double.NaN, targetAz;
        DateTime slewEnd = DateTime.MinValue;

        public Telescope()
        {
            double lat;
            latitude = double.TryParse(Environment.GetEnvironmentVariable("HUB_LATITUDE"), out lat) ? lat : 45;
            AtPark = true;
        }

        public string Name { get { return "Hub telescope stand-in"; } }
        public bool CanPark { get { return true; } }
        public bool CanSlew { get { return true; } }
        public bool CanSlewAsync { get { return true; } }
        public bool AtPark { get; private set; }
        public bool Slewing { get { return DateTime.Now < slewEnd; } }

        public bool Connected
        {
            get { return connected; }
            set { connected = value; }
        }

        public bool Tracking
        {
            get { return tracking; }
            set
            {
                Arrive();
                if (value == tracking) return;
                if (value) ToEquatorial(alt, az, out ra, out dec); else ToHorizontal(ra, dec, out alt, out az);
                tracking = value;
            }
        }

        public double Altitude { get { double a, z; Position(out a, out z); return a; } }
        public double Azimuth { get { double a, z; Position(out a, out z); return z; } }
        public double RightAscension { get { double a, z, r, d; Position(out a, out z); ToEquatorial(a, z, out r, out d); return r; } }
        public double Declination { get { double a, z, r, d; Position(out a, out z); ToEquatorial(a, z, out r, out d); return d; } }

        public void Park()
        {
            Check();
            Tracking = false;
            AtPark = false;
            MoveTo(ParkAlt, ParkAz, false);
            AtPark = true;
        }

        public void UnPark() { AtPark = false; }

        public void FindHome() { MoveTo(latitude, 0, false); }

        public void SlewToAltAz(double Azimuth, double Altitude) { MoveTo(Altitude, Azimuth, false); }
        public void SlewToAltAzAsync(double Azimuth, double Altitude) { MoveTo(Altitude, Azimuth, true); }

        public void SlewToCoordinates(double RightAscension, double Declination)
        {
            double a, z;
            ToHorizontal(RightAscension, Declination, out a, out z);
            MoveTo(a, z, false);
        }

        public void SlewToCoordinatesAsync(double RightAscension, double Declination)
        {
            double a, z;
            ToHorizontal(RightAscension, Declination, out a, out z);
            MoveTo(a, z, true);
        }

        public void SetupDialog()
        {
            MessageBox.Show(Name + "\nLatitude " + latitude + "°, longitude 0°\nPark: Alt " + ParkAlt + "°, Az " + ParkAz + "°", "Telescope setup");
        }

        void Check()
        {
            if (!connected) throw new InvalidOperationException("The telescope is not connected.");
        }

        void MoveTo(double a, double z, bool async)
        {
            Check();
            if (AtPark) throw new InvalidOperationException("The telescope is parked.");
            Arrive();
            targetAlt = a;
            targetAz = (z % 360 + 360) % 360;
            slewEnd = async ? DateTime.Now.AddSeconds(2) : DateTime.MinValue;
            if (!async) Arrive();
        }

        // Takes the mount to the target of a slew that has ended.
        void Arrive()
        {
            if (Slewing || double.IsNaN(targetAlt)) return;
            if (tracking) ToEquatorial(targetAlt, targetAz, out ra, out dec); else { alt = targetAlt; az = targetAz; }
            targetAlt = double.NaN;
        }

        void Position(out double a, out double z)
        {
            Arrive();
            if (tracking) ToHorizontal(ra, dec, out a, out z); else { a = alt; z = az; }
        }

        static double Rad(double d) { return d * Math.PI / 180; }
        static double Deg(double r) { return r * 180 / Math.PI; }

        // Local sidereal time in hours on the Greenwich meridian.
        static double SiderealTime()
        {
            double days = (DateTime.UtcNow - new DateTime(2000, 1, 1, 12, 0, 0, DateTimeKind.Utc)).TotalDays;
            return ((18.697374558 + 24.06570982441908 * days) % 24 + 24) % 24;
        }

        void ToHorizontal(double r, double d, out double a, out double z)
        {
            double h = Rad((SiderealTime() - r) * 15), la = Rad(latitude), de = Rad(d);
            double sinAlt = Math.Sin(de) * Math.Sin(la) + Math.Cos(de) * Math.Cos(la) * Math.Cos(h);
            a = Deg(Math.Asin(sinAlt));
            z = (Deg(Math.Atan2(-Math.Sin(h) * Math.Cos(de), Math.Sin(de) * Math.Cos(la) - Math.Cos(de) * Math.Sin(la) * Math.Cos(h))) + 360) % 360;
        }

        void ToEquatorial(double a, double z, out double r, out double d)
        {
            double al = Rad(a), zr = Rad(z), la = Rad(latitude);
            double sinDec = Math.Sin(al) * Math.Sin(la) + Math.Cos(al) * Math.Cos(la) * Math.Cos(zr);
            d = Deg(Math.Asin(sinDec));
            double h = Deg(Math.Atan2(-Math.Sin(zr) * Math.Cos(al), Math.Sin(al) * Math.Cos(la) - Math.Cos(al) * Math.Sin(la) * Math.Cos(zr))) / 15;
            r = ((SiderealTime() - h) % 24 + 24) % 24;
        }
    }
}
