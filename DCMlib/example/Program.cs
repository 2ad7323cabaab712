using System;
using DCMlib;

// Drives one MiveVia module through DCMlib and prints each answer.
class Program
{
    static void Main()
    {
        var dcm = new DCMClass();
        uint error = 0;
        byte[][] devices = null;
        int count = dcm.FindDevices(ref devices, ref error);
        Console.WriteLine("FindDevices: {0} module(s), error {1}", count, error);
        if (count == 0)
            return;
        int handle = dcm.OpenDevices(ref devices[0], ref error);
        Console.WriteLine("OpenDevices: handle {0}, error {1}", handle, error);
        Console.WriteLine("ConnectionTest: {0}", dcm.ConnectionTest(handle, ref error));

        dcm.SetDigitalChannel(handle, 1, ref error);
        dcm.SetDigitalChannel(handle, 3, ref error);
        dcm.SetRelay(handle, 2, ref error);
        Console.WriteLine("Outputs 1 and 3 and relay 2 on, error {0}", error);
        Console.WriteLine("ReadAllDigital: 0x{0:X8}", dcm.ReadAllDigital(handle, ref error));
        Console.WriteLine("ReadDigitalChannel 1: {0}", dcm.ReadDigitalChannel(handle, 1, ref error));

        short a1 = 0, a2 = 0;
        dcm.ReadAllAnalog(handle, ref a1, ref a2, ref error);
        Console.WriteLine("ReadAllAnalog: {0} {1}; ReadAnalogChannel 2: {2}", a1, a2, dcm.ReadAnalogChannel(handle, 2, ref error));
        dcm.OutputAllAnalog(handle, 300, 700, ref error);
        Console.WriteLine("OutputAllAnalog 300 700, error {0}", error);

        dcm.SetCounterMax(handle, 10000, ref error);
        dcm.SetCounterMin(handle, -10000, ref error);
        dcm.SetCounterDebounceTime(handle, 5, ref error);
        Console.WriteLine("Counter max {0}, min {1}", dcm.ReadCounterMax(handle, ref error), dcm.ReadCounterMin(handle, ref error));
        dcm.ResetCounter(handle, ref error);
        dcm.CWRotation(handle, 25, ref error);
        Console.WriteLine("Counter after reset and 25 steps: {0}", dcm.ReadCounter(handle, ref error));

        Console.WriteLine("Library version {0}, firmware version {1}", dcm.ReadVersionDll(), dcm.ReadVersionFirmware(handle, ref error));
        dcm.ClearAllDigital(handle, ref error);
        dcm.CloseDevice(handle, ref error);
        Console.WriteLine("CloseDevice: error {0}", error);
    }
}
