using System;
using System.IO;
using System.Linq;
using DCMlib;
using Xunit;

// DCMClass on the ftd2xx stand-in (stubs/ftd2xx.c): sensors through MIVEVIA_INPUTS, the
// module's kept outputs through MIVEVIA_STATE.
public class DCMClassTests : IDisposable
{
    readonly string inputs = Path.GetTempFileName();
    readonly string state = Path.GetTempFileName();
    readonly DCMClass dcm = new DCMClass();
    readonly int handle;
    uint error;

    public DCMClassTests()
    {
        Environment.SetEnvironmentVariable("MIVEVIA_INPUTS", inputs);
        Environment.SetEnvironmentVariable("MIVEVIA_STATE", state);
        byte[][] devices = null;
        Assert.Equal(1, dcm.FindDevices(ref devices, ref error));
        handle = dcm.OpenDevices(ref devices[0], ref error);
        Assert.Equal(0u, error);
        dcm.ClearAllDigital(handle, ref error);
        dcm.WriteAllRelays(handle, 0, ref error);
    }

    public void Dispose()
    {
        dcm.CloseDevice(handle, ref error);
        File.Delete(inputs);
        File.Delete(state);
    }

    void Sensors(string text) { File.WriteAllText(inputs, text); }

    string State(string name)
    {
        return File.ReadAllLines(state).First(l => l.StartsWith(name + "=")).Substring(name.Length + 1);
    }

    [Fact]
    public void FindOpenTestAndClose()
    {
        Assert.True(handle > 0);
        Assert.True(dcm.ConnectionTest(handle, ref error));
        dcm.CloseDevice(handle, ref error);
        Assert.Equal(0u, error);
    }

    [Fact]
    public void DigitalOutputsAndRelaysShowInTheDigitalWord()
    {
        dcm.SetDigitalChannel(handle, 1, ref error);
        dcm.SetDigitalChannel(handle, 3, ref error);
        dcm.SetRelay(handle, 2, ref error);
        Assert.Equal(0x02030000u, dcm.ReadAllDigital(handle, ref error));
        dcm.ClearDigitalChannel(handle, 1, ref error);
        dcm.ClearRelay(handle, 2, ref error);
        Assert.Equal(0x00020000u, dcm.ReadAllDigital(handle, ref error));
        dcm.SetAllDigital(handle, ref error);
        Assert.Equal("255", State("outputs"));
        dcm.WriteAllDigital(handle, 0x81, ref error);
        Assert.Equal("129", State("outputs"));
        dcm.WriteAllRelays(handle, 0x05, ref error);
        Assert.Equal("5", State("relays"));
        Assert.Equal(0u, error);
    }

    [Fact]
    public void DigitalInputsComeFromTheSensors()
    {
        Sensors("I2=1\nI4=1\n");
        Assert.Equal(0x0000A000u, dcm.ReadAllDigital(handle, ref error));
        Assert.True(dcm.ReadDigitalChannel(handle, 2, ref error));
        Assert.False(dcm.ReadDigitalChannel(handle, 3, ref error));
    }

    [Fact]
    public void AnalogInputsAndOutputs()
    {
        Sensors("A1=258\nA2=1000\n");
        short a1 = 0, a2 = 0;
        dcm.ReadAllAnalog(handle, ref a1, ref a2, ref error);
        Assert.Equal(258, a1);
        Assert.Equal(1000, a2);
        Assert.Equal(1000, dcm.ReadAnalogChannel(handle, 2, ref error));
        dcm.OutputAllAnalog(handle, 300, 700, ref error);
        Assert.Equal("300", State("analog_out1"));
        Assert.Equal("700", State("analog_out2"));
        dcm.ClearAnalogChannel(handle, 2, ref error);
        dcm.SetAnalogChannel(handle, 1, ref error);
        Assert.Equal("1023", State("analog_out1"));
        Assert.Equal("0", State("analog_out2"));
        dcm.SetAllAnalog(handle, ref error);
        dcm.ClearAllAnalog(handle, ref error);
        Assert.Equal("0", State("analog_out1"));
        Assert.Equal(0u, error);
    }

    [Fact]
    public void CounterCountsWithinItsLimitsFromTheLastReset()
    {
        dcm.SetCounterMax(handle, 100, ref error);
        dcm.SetCounterMin(handle, -10000, ref error);
        dcm.SetCounterDebounceTime(handle, 300, ref error);
        Assert.Equal("300", State("debounce"));
        Sensors("C=40\n");
        dcm.ResetCounter(handle, ref error);
        Sensors("C=60\n");
        dcm.CWRotation(handle, 5, ref error);
        Assert.Equal(25, dcm.ReadCounter(handle, ref error));
        dcm.CWRotation(handle, 500, ref error);
        Assert.Equal(100, dcm.ReadCounter(handle, ref error));
        Assert.Equal(100, dcm.ReadCounterMax(handle, ref error));
    }

    [Fact]
    public void Versions()
    {
        Assert.Equal(1.1, dcm.ReadVersionDll());
        Assert.Equal(1.1, dcm.ReadVersionFirmware(handle, ref error), 6);
    }

    [Fact]
    public void ChannelsOneToEightAreSentAsZeroToSeven()
    {
        dcm.SetDigitalChannel(handle, 8, ref error);
        Assert.Equal(0u, error);
        Assert.Equal(1u << 23, dcm.ReadAllDigital(handle, ref error));
        dcm.SetRelay(handle, 9, ref error);
        Assert.Equal(0x1Fu, error);
    }

    [Fact]
    public void SixteenBitValuesAreSplitLowByteFirst()
    {
        dcm.OutputAnalogChannel(handle, 2, 0x0102, ref error);
        Assert.Equal("258", State("analog_out2"));
        dcm.SetCounterMax(handle, 0x1234, ref error);
        Assert.Equal(0x1234, dcm.ReadCounterMax(handle, ref error));
    }

    [Fact]
    public void ANegativeCounterMinimumHoldsTheCount()
    {
        dcm.SetCounterMax(handle, 10000, ref error);
        dcm.SetCounterMin(handle, -10000, ref error);
        Assert.Equal(-10000, dcm.ReadCounterMin(handle, ref error));
        Sensors("C=0\n");
        dcm.ResetCounter(handle, ref error);
        Sensors("C=-20000\n");
        Assert.Equal(-10000, dcm.ReadCounter(handle, ref error));
    }

    [Fact]
    public void AModuleListedAfterADeviceThatDoesNotOpenIsFound()
    {
        Environment.SetEnvironmentVariable("MIVEVIA_HELD", "1");
        try
        {
            byte[][] devices = null;
            Assert.Equal(1, dcm.FindDevices(ref devices, ref error));
            Assert.Equal("DCM00001", System.Text.Encoding.ASCII.GetString(devices[0]).TrimEnd('\0'));
        }
        finally
        {
            Environment.SetEnvironmentVariable("MIVEVIA_HELD", null);
        }
    }

    [Fact]
    public void AFailedOpenReturnsMinusOneAndTheError()
    {
        byte[] unknown = System.Text.Encoding.ASCII.GetBytes("NOSUCH\0");
        Assert.Equal(-1, dcm.OpenDevices(ref unknown, ref error));
        Assert.Equal(2u, error);
    }
}
