// Stand-in for the tablet controller that the program's EvralorTabletManager talks to over a serial
// port (not to be had here). It opens the device end of a pseudo-terminal pair as a plain file
// (socat makes the pair; the program opens the other end with SerialPort, with ptyshim.so beside
// this file preloaded), reads the program's 8-byte frames, answers each one with a status frame
// built from its arguments and typed commands, and prints what each frame asks for.
//
// The frames, as EvralorTabletManager sends and parses them (9600 baud, 8N1, checksum = low byte
// of the sum of bytes 0 to 6):
//   program -> tablet: AA 55 mode command 00 00 00 sum
//       mode: LED in the high nibble (0x10 on, 0x20 blink fast, 0x40 blink slow), buzzer in the
//       low nibble (1 beep 1/s, 2 beep 3/s, 4 beep 5/s, 8 continuous); command: 10 status request,
//       11 fan on, 12 fan off.
//   tablet -> program: AA 55 flags volts hundredths firmware 00 sum
//       flags: bit 0 standby (clear = in emergency), 1 battery connected, 2 charging, 3 cut-off,
//       4 button 2 pressed, 5 button 1 pressed; battery voltage = volts + hundredths / 100
//       (the program shows 5.50 V as 0 % and 6.25 V as 100 %).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Threading;

namespace TabletStandIn
{
    internal static class Program
    {
        private const double VoltsAtEmpty = 5.5;
        private const double VoltsAtFull = 6.25;

        private static readonly object StateLock = new object();
        private static readonly object WriteLock = new object();
        private static FileStream _port;
        private static int _hundredthsOfVolt = 600;
        private static bool _batteryConnected = true;
        private static bool _charging;
        private static bool _cutoff;
        private static bool _emergency;
        private static bool _button1;
        private static bool _button2;
        private static int _firmware = 1;

        private static int Main(string[] args)
        {
            string portName = null;
            try
            {
                for (int i = 0; i < args.Length; i++)
                {
                    string arg = args[i];
                    if (arg == "--help" || arg == "-h") return Usage(null);
                    if (arg.StartsWith("--", StringComparison.Ordinal) && Apply(arg.Substring(2), i + 1 < args.Length ? args[i + 1] : null, ref i)) continue;
                    if (portName != null || arg.StartsWith("--", StringComparison.Ordinal)) return Usage("unknown argument " + arg);
                    portName = arg;
                }
            }
            catch (FormatException ex)
            {
                return Usage(ex.Message);
            }
            if (portName == null) return Usage("no port given");

            try
            {
                // A pseudo-terminal has no baud rate or modem lines: it is read and written as a file.
                _port = new FileStream(portName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine("tablet stand-in: cannot open {0}: {1}", portName, ex.Message);
                return 1;
            }
            Console.WriteLine("tablet stand-in on {0}; answering with {1}", portName, Describe());
            Console.WriteLine("type e.g. \"battery 40\", \"volts 6.1\", \"cutoff on\", \"button1 on\", \"send\" or \"status\"");
            new Thread(ReadInput) { IsBackground = true, Name = "stdin" }.Start();
            ReadFrames();
            return 0;
        }

        private static int Usage(string error)
        {
            if (error != null) Console.Error.WriteLine("tablet stand-in: " + error);
            Console.Error.WriteLine("usage: mono TabletStandIn.exe <device end of the pty pair> [--battery PERCENT | --volts V]");
            Console.Error.WriteLine("       [--charging] [--no-battery] [--cutoff] [--emergency] [--button1] [--button2] [--firmware N]");
            Console.Error.WriteLine("defaults: 6.00 V (67 %), battery connected, not charging, standby, no button, firmware 1");
            return error == null ? 0 : 2;
        }

        /// <summary>Sets one status value from an argument name (and its value, for battery, volts and firmware).</summary>
        private static bool Apply(string name, string value, ref int index)
        {
            lock (StateLock)
            {
                switch (name)
                {
                    case "battery":
                        int percent = ParseInt(value, 0, 100, "battery percent");
                        _hundredthsOfVolt = (int)Math.Round(100 * (VoltsAtEmpty + (VoltsAtFull - VoltsAtEmpty) * percent / 100.0));
                        index++;
                        return true;
                    case "volts":
                        double volts;
                        if (value == null || !double.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, out volts) || volts < 0 || volts >= 100)
                            throw new FormatException("volts: a number from 0 to 99.99 expected");
                        _hundredthsOfVolt = (int)Math.Round(volts * 100);
                        index++;
                        return true;
                    case "firmware":
                        _firmware = ParseInt(value, 0, 255, "firmware");
                        index++;
                        return true;
                    case "charging": _charging = true; return true;
                    case "no-battery": _batteryConnected = false; return true;
                    case "cutoff": _cutoff = true; return true;
                    case "emergency": _emergency = true; return true;
                    case "button1": _button1 = true; return true;
                    case "button2": _button2 = true; return true;
                    default: return false;
                }
            }
        }

        private static int ParseInt(string value, int min, int max, string what)
        {
            int n;
            if (value == null || !int.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, out n) || n < min || n > max)
                throw new FormatException(string.Format("{0}: a whole number from {1} to {2} expected", what, min, max));
            return n;
        }

        private static string Describe()
        {
            lock (StateLock)
            {
                double volts = _hundredthsOfVolt / 100.0;
                double percent = Math.Max(0, Math.Min(100, (volts - VoltsAtEmpty) * 100 / (VoltsAtFull - VoltsAtEmpty)));
                return string.Format(CultureInfo.InvariantCulture,
                    "{0:0.00} V (about {1:0} %), battery {2}, {3}, {4}, {5}, button 1 {6}, button 2 {7}, firmware {8}",
                    volts, percent, _batteryConnected ? "connected" : "not connected", _charging ? "charging" : "not charging",
                    _cutoff ? "cut off" : "not cut off", _emergency ? "in emergency" : "standby",
                    _button1 ? "pressed" : "up", _button2 ? "pressed" : "up", _firmware);
            }
        }

        /// <summary>Reads the program's frames and answers each valid one.</summary>
        private static void ReadFrames()
        {
            var pending = new List<byte>();
            var buffer = new byte[64];
            while (true)
            {
                int n = _port.Read(buffer, 0, buffer.Length);
                if (n <= 0)
                {
                    Console.WriteLine("the pseudo-terminal was closed");
                    return;
                }
                for (int i = 0; i < n; i++) pending.Add(buffer[i]);
                while (pending.Count >= 2 && !(pending[0] == 0xAA && pending[1] == 0x55))
                {
                    pending.RemoveAt(0);
                }
                while (pending.Count >= 8)
                {
                    byte[] frame = pending.GetRange(0, 8).ToArray();
                    if (Sum(frame) != frame[7])
                    {
                        Console.WriteLine("{0:HH:mm:ss} bad checksum, dropped: {1}", DateTime.Now, BitConverter.ToString(frame));
                        pending.RemoveRange(0, 2);
                    }
                    else
                    {
                        pending.RemoveRange(0, 8);
                        Console.WriteLine("{0:HH:mm:ss} received {1}: {2}", DateTime.Now, BitConverter.ToString(frame), DescribeRequest(frame));
                        SendStatus();
                    }
                    while (pending.Count >= 2 && !(pending[0] == 0xAA && pending[1] == 0x55))
                    {
                        pending.RemoveAt(0);
                    }
                }
            }
        }

        private static string DescribeRequest(byte[] frame)
        {
            int led = frame[2] & 0xF0;
            int buzzer = frame[2] & 0x0F;
            string command;
            switch (frame[3])
            {
                case 10: command = "status request"; break;
                case 11: command = "fan on, status request"; break;
                case 12: command = "fan off, status request"; break;
                default: command = "command " + frame[3]; break;
            }
            return string.Format("{0}; LED {1}; buzzer {2}", command,
                Bits(led, new[] { 0x10, 0x20, 0x40, 0x80 }, new[] { "on", "blink fast", "blink slow", "0x80" }),
                Bits(buzzer, new[] { 1, 2, 4, 8 }, new[] { "beep 1/s", "beep 3/s", "beep 5/s", "continuous" }));
        }

        private static string Bits(int value, int[] bits, string[] names)
        {
            var on = new List<string>();
            for (int i = 0; i < bits.Length; i++)
            {
                if ((value & bits[i]) != 0) on.Add(names[i]);
            }
            return on.Count == 0 ? "off" : string.Join(" + ", on);
        }

        /// <summary>Sends one status frame built from the current values.</summary>
        private static void SendStatus()
        {
            var frame = new byte[8];
            lock (StateLock)
            {
                frame[0] = 0xAA;
                frame[1] = 0x55;
                frame[2] = (byte)((_emergency ? 0 : 0x01) | (_batteryConnected ? 0x02 : 0) | (_charging ? 0x04 : 0)
                                  | (_cutoff ? 0x08 : 0) | (_button2 ? 0x10 : 0) | (_button1 ? 0x20 : 0));
                frame[3] = (byte)(_hundredthsOfVolt / 100);
                frame[4] = (byte)(_hundredthsOfVolt % 100);
                frame[5] = (byte)_firmware;
                frame[6] = 0;
                frame[7] = Sum(frame);
            }
            lock (WriteLock)
            {
                _port.Write(frame, 0, frame.Length);
                _port.Flush();
            }
            Console.WriteLine("{0:HH:mm:ss} sent     {1}", DateTime.Now, BitConverter.ToString(frame));
        }

        private static byte Sum(byte[] frame)
        {
            int sum = 0;
            for (int i = 0; i < 7; i++) sum += frame[i];
            return (byte)(sum & 0xFF);
        }

        /// <summary>Changes the status values from typed lines: "battery 40", "cutoff on", "send", ...</summary>
        private static void ReadInput()
        {
            string line;
            while ((line = Console.ReadLine()) != null)
            {
                string[] words = line.Trim().Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                if (words.Length == 0) continue;
                try
                {
                    if (words[0] == "send")
                    {
                        SendStatus();
                        continue;
                    }
                    if (words[0] != "status" && !ApplyTyped(words)) throw new FormatException("unknown: " + line);
                    Console.WriteLine("answering with " + Describe());
                }
                catch (FormatException ex)
                {
                    Console.WriteLine(ex.Message);
                    Console.WriteLine("commands: battery PERCENT, volts V, firmware N, charging|connected|cutoff|emergency|button1|button2 on|off, send, status");
                }
            }
        }

        private static bool ApplyTyped(string[] words)
        {
            string value = words.Length > 1 ? words[1] : null;
            int ignored = 0;
            if (words[0] == "battery" || words[0] == "volts" || words[0] == "firmware") return Apply(words[0], value, ref ignored);
            if (value != "on" && value != "off") return false;
            bool on = value == "on";
            lock (StateLock)
            {
                switch (words[0])
                {
                    case "charging": _charging = on; return true;
                    case "connected": _batteryConnected = on; return true;
                    case "cutoff": _cutoff = on; return true;
                    case "emergency": _emergency = on; return true;
                    case "button1": _button1 = on; return true;
                    case "button2": _button2 = on; return true;
                    default: return false;
                }
            }
        }
    }
}
