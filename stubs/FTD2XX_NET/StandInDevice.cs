// Stand-in for the USB gateway devices that the FTDI driver library FTD2XX_NET (not served here)
// would report: the devices named by the environment variable DRADETOR_FTDI_DEVICES
// (serial numbers separated by commas; none when unset), each described "USBF".
// The seam for a gateway stand-in: QueueReceive feeds bytes the program will read,
// DataWritten reports what the program sends, Written keeps everything it wrote.
// In its configuration mode the radio module answers the spectrum analyser's dialogue ('C' and a
// channel, 'S' for the level there) with the levels of DRADETOR_SPECTRUM_LEVELS
// ("channel:dBm,...", e.g. "8:-85,13:-70"; a channel not named answers no level).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;

namespace FTD2XX_NET
{
    public sealed class StandInDevice
    {
        public const string DevicesVariable = "DRADETOR_FTDI_DEVICES";
        public const string LevelsVariable = "DRADETOR_SPECTRUM_LEVELS";

        private static readonly List<StandInDevice> Known = new List<StandInDevice>();

        private readonly object _lock = new object();
        private readonly Queue<byte> _received = new Queue<byte>();
        private readonly List<byte> _written = new List<byte>();
        private EventWaitHandle _rxEvent;
        private bool _configLineLow, _channelNext;
        private int _channel;

        /// <summary>Bytes the program wrote while the radio module runs its user code (gateway traffic).</summary>
        public event Action<StandInDevice, byte[]> DataWritten;

        private StandInDevice(string serialNumber, string comPort)
        {
            SerialNumber = serialNumber;
            ComPort = comPort;
            GatewaySim.UsbGateway.Attach(serialNumber, data => QueueReceive(data), answer => DataWritten += (device, data) => answer(data));
        }

        public string SerialNumber { get; }
        public string Description { get { return "USBF"; } }
        public string ComPort { get; }

        /// <summary>True while the radio module is in configuration mode (after the config line went low, until 'X').</summary>
        public bool ConfigMode { get; private set; }

        internal int OpenCount { get; set; }

        /// <summary>Every byte the program wrote, in order.</summary>
        public byte[] Written
        {
            get { lock (_lock) return _written.ToArray(); }
        }

        /// <summary>The devices present now; re-reads the environment variable, keeping known devices.</summary>
        public static IList<StandInDevice> All
        {
            get
            {
                string setting = Environment.GetEnvironmentVariable(DevicesVariable) ?? string.Empty;
                var serials = setting.Split(',').Select(s => s.Trim()).Where(s => s.Length > 0).Distinct().ToList();
                lock (Known)
                {
                    var present = new List<StandInDevice>();
                    for (int i = 0; i < serials.Count; i++)
                    {
                        var device = Known.FirstOrDefault(d => d.SerialNumber == serials[i]);
                        if (device == null)
                        {
                            device = new StandInDevice(serials[i], "COM" + (Known.Count + 3));
                            Known.Add(device);
                        }
                        present.Add(device);
                    }
                    return present;
                }
            }
        }

        /// <summary>The present device with this serial number, or null.</summary>
        public static StandInDevice Find(string serialNumber)
        {
            return All.FirstOrDefault(d => d.SerialNumber == serialNumber);
        }

        /// <summary>Queues bytes that the device sends to the program.</summary>
        public void QueueReceive(params byte[] data)
        {
            EventWaitHandle rxEvent;
            lock (_lock)
            {
                foreach (byte b in data) _received.Enqueue(b);
                rxEvent = _rxEvent;
            }
            if (rxEvent != null && data.Length > 0) rxEvent.Set();
        }

        internal int Available
        {
            get { lock (_lock) return _received.Count; }
        }

        internal int Read(byte[] buffer, int count)
        {
            lock (_lock)
            {
                int n = 0;
                while (n < count && n < buffer.Length && _received.Count > 0) buffer[n++] = _received.Dequeue();
                return n;
            }
        }

        internal void ClearReceived()
        {
            lock (_lock) _received.Clear();
        }

        internal void SetRxEvent(EventWaitHandle handle)
        {
            lock (_lock) _rxEvent = handle;
        }

        internal void Reset()
        {
            lock (_lock)
            {
                _received.Clear();
                ConfigMode = false;
            }
        }

        /// <summary>
        /// CBUS bit-bang mode (0x20): the low nibble holds the pin levels. Bit 3 low pulls the
        /// module's config line: the module restarts in configuration mode and prompts '>'.
        /// </summary>
        internal void SetBitMode(byte mask, byte mode)
        {
            if (mode != 0x20) return;
            lock (_lock) _configLineLow = (mask & 0x08) == 0;
            if (!_configLineLow) return;
            lock (_lock) ConfigMode = true;
            QueueReceive((byte)'>');
        }

        /// <summary>
        /// In configuration mode a write that starts with 'X' starts the module's user code (while
        /// the config line is held low the module comes back in configuration mode); 'C' then a
        /// channel byte selects the channel, 'S' answers twice the level's |dBm| there; each ends
        /// with the prompt '>'. Other bytes are configuration.
        /// </summary>
        internal void Write(byte[] data)
        {
            bool toGateway;
            var reply = new List<byte>();
            lock (_lock)
            {
                _written.AddRange(data);
                toGateway = !ConfigMode;
                if (ConfigMode && data.Length > 0)
                {
                    if (_channelNext)
                    {
                        _channel = data[0];
                        _channelNext = false;
                        reply.Add((byte)'>');
                    }
                    else if (data[0] == (byte)'X')
                    {
                        ConfigMode = _configLineLow;
                        if (ConfigMode) reply.Add((byte)'>');
                    }
                    else if (data[0] == (byte)'C')
                    {
                        _channelNext = true;
                        reply.Add((byte)'>');
                    }
                    else if (data[0] == (byte)'S')
                    {
                        int dbm;
                        if (Levels().TryGetValue(_channel, out dbm)) reply.Add((byte)Math.Min(255, -2 * dbm));
                        reply.Add((byte)'>');
                    }
                }
            }
            QueueReceive(reply.ToArray());
            var handler = DataWritten;
            if (toGateway && handler != null) handler(this, data);
        }

        /// <summary>The levels of DRADETOR_SPECTRUM_LEVELS by channel (read at each measurement).</summary>
        private static Dictionary<int, int> Levels()
        {
            var levels = new Dictionary<int, int>();
            foreach (string item in (Environment.GetEnvironmentVariable(LevelsVariable) ?? string.Empty).Split(','))
            {
                string[] parts = item.Split(':');
                int channel, dbm;
                if (parts.Length == 2 && int.TryParse(parts[0], out channel) && int.TryParse(parts[1], out dbm)) levels[channel] = dbm;
            }
            return levels;
        }
    }
}
