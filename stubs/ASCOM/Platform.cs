// Stand-in for the ASCOM platform (no ASCOM platform exists for these machines): the Dome
// interface with its shutter states, the not-implemented exceptions a driver throws, and the
// Profile that registers drivers. The Profile keeps its registrations in a text file, one
// "device type<TAB>driver ID<TAB>description" a line, named by ASCOM_PROFILE or else
// ASCOM/Profile.txt under the user's local application data.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace ASCOM
{
    public class PropertyNotImplementedException : Exception
    {
        public PropertyNotImplementedException(string property, bool accessorSet)
            : base(property + (accessorSet ? " write" : " read") + " is not implemented in this driver.")
        {
            Property = property;
            AccessorSet = accessorSet;
        }

        public string Property { get; private set; }
        public bool AccessorSet { get; private set; }
    }

    public class MethodNotImplementedException : Exception
    {
        public MethodNotImplementedException(string method)
            : base(method + " is not implemented in this driver.")
        {
            Method = method;
        }

        public string Method { get; private set; }
    }
}

namespace ASCOM.Interface
{
    public enum ShutterState
    {
        shutterOpen = 0,
        shutterClosed = 1,
        shutterOpening = 2,
        shutterClosing = 3,
        shutterError = 4
    }

    public interface IDome
    {
        void AbortSlew();
        double Altitude { get; }
        bool AtHome { get; }
        bool AtPark { get; }
        double Azimuth { get; }
        bool CanFindHome { get; }
        bool CanPark { get; }
        bool CanSetAltitude { get; }
        bool CanSetAzimuth { get; }
        bool CanSetPark { get; }
        bool CanSetShutter { get; }
        bool CanSlave { get; }
        bool CanSyncAzimuth { get; }
        void CloseShutter();
        void CommandBlind(string Command);
        bool CommandBool(string Command);
        string CommandString(string Command);
        bool Connected { get; set; }
        string Description { get; }
        string DriverInfo { get; }
        void FindHome();
        short InterfaceVersion { get; }
        string Name { get; }
        void OpenShutter();
        void Park();
        void SetPark();
        void SetupDialog();
        ShutterState ShutterStatus { get; }
        bool Slaved { get; set; }
        void SlewToAltitude(double Altitude);
        void SlewToAzimuth(double Azimuth);
        bool Slewing { get; }
        void SyncToAzimuth(double Azimuth);
    }
}

namespace ASCOM.Helper
{
    public class Profile
    {
        public string DeviceTypeV { get; set; } = "Telescope";

        static string FileName
        {
            get
            {
                string path = Environment.GetEnvironmentVariable("ASCOM_PROFILE");
                if (string.IsNullOrEmpty(path))
                    path = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "ASCOM", "Profile.txt");
                return path;
            }
        }

        static List<string[]> Read()
        {
            if (!File.Exists(FileName))
                return new List<string[]>();
            return File.ReadAllLines(FileName).Select(l => l.Split('\t')).Where(f => f.Length == 3).ToList();
        }

        static void Write(IEnumerable<string[]> entries)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(FileName)));
            File.WriteAllLines(FileName, entries.Select(f => string.Join("\t", f)));
        }

        bool Same(string[] entry, string driverID)
        {
            return entry[0] == DeviceTypeV && string.Equals(entry[1], driverID, StringComparison.OrdinalIgnoreCase);
        }

        public void Register(string DriverID, string DescriptiveName)
        {
            var entries = Read().Where(f => !Same(f, DriverID)).ToList();
            entries.Add(new[] { DeviceTypeV, DriverID, DescriptiveName });
            Write(entries);
        }

        public void Unregister(string DriverID)
        {
            Write(Read().Where(f => !Same(f, DriverID)));
        }
    }
}
