// The answering part of the gateway stand-ins (stubs/GatewayStandIn over UDP, FTD2XX_NET over USB):
// a gateway and its nodes. It reads the node list
// from the data file, decodes the program's "GW:" and "CP:" commands, changes the nodes' state the
// way the command asks, and builds the status packets in the layout that the program's
// LuminaireCommPack, GatewayRTStatus, LuminaireStatus, ExtenderStatus and WirelessIOStatus read.
// It knows nothing of the transport, so another transport (such as the USB device) can use it too.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

namespace GatewaySim
{
    internal enum NodeKind
    {
        Luminaire = 4,
        Extender = 5,
        IO = 7
    }

    internal class Node
    {
        public uint Address;
        public NodeKind Kind;
        public HashSet<string> FileFlags = new HashSet<string>();
        public int Rssi = -60;
        // Run-time state, first taken from the file's flags.
        public bool LampFault, BatteryFault, CapacityFault, ChargerFault, Emergency, Charging, Maintained;
        public bool CutOff, Inhibit, ForcedEmergency, Silent, Input1, Input2, DcSupply, VccFault, Relay1, Relay2;
        public DateTime LampTestUntil = DateTime.MinValue, BatteryTestUntil = DateTime.MinValue, ForcedUntil = DateTime.MinValue;
        public bool LampTestMade;
        public byte Dimming = 100;
        public byte TimeToSend;
        public ushort Counter;
        // The network it was told to move to (module command NEW_ID; 0 when none), which its status
        // reports, and the network it moved to on UPDATE_NOW (null: the gateway's).
        public uint NewSid;
        public byte NewChannel;
        public uint? Sid;
        public byte? RfChannel;

        public bool InLampTest { get { return DateTime.Now < LampTestUntil; } }
        public bool InBatteryTest { get { return DateTime.Now < BatteryTestUntil; } }
        public bool InForcedEmergency { get { return ForcedEmergency || DateTime.Now < ForcedUntil; } }

        public override string ToString()
        {
            var on = new List<string>();
            if (LampFault) on.Add("lamp fault");
            if (BatteryFault) on.Add("battery fault");
            if (CapacityFault) on.Add("capacity fault");
            if (ChargerFault) on.Add("charger fault");
            if (Emergency) on.Add("in emergency");
            if (InLampTest) on.Add("in lamp test");
            if (InBatteryTest) on.Add("in battery test");
            if (InForcedEmergency) on.Add("forced emergency");
            if (Inhibit) on.Add("inhibited");
            if (Kind == NodeKind.Luminaire && Dimming != 100) on.Add("dimmed to " + Dimming + " %");
            if (Relay1) on.Add("relay 1");
            if (Relay2) on.Add("relay 2");
            if (Silent) on.Add("silent");
            if (NewSid != 0) on.Add(string.Format("to move to SID {0:X8}, channel {1}", NewSid, NewChannel));
            if (Sid.HasValue) on.Add(string.Format("on SID {0:X8}, channel {1}", Sid, RfChannel));
            return string.Format("{0:X8} {1}{2}", Address, Kind.ToString().ToLowerInvariant(), on.Count == 0 ? "" : " (" + string.Join(", ", on) + ")");
        }
    }

    public class Gateway
    {
        private static readonly string[] KnownFlags =
        {
            "lamp-fault", "battery-fault", "capacity-fault", "charger-fault", "emergency", "charging", "maintained",
            "cutoff", "inhibit", "forced-emergency", "silent", "input1", "input2", "dc-supply", "vcc-fault", "relay1", "relay2"
        };

        private readonly object _lock = new object();
        private readonly string _dataFile;
        private DateTime _dataFileTime;
        private List<Node> _nodes = new List<Node>();
        private ushort _counter;

        public uint Sid = 1;
        public uint Uid = 1;
        public byte RfChannel = 13;
        public byte VersionHigh = 1, VersionLow = 0;
        public byte GatewayType = 1;
        public byte TimeToSend;
        public uint SidToGo;
        public byte RfChannelToGo;
        public int TestSeconds = 30;
        public Action<string> Log = Console.WriteLine;

        public Gateway(string dataFile)
        {
            _dataFile = dataFile;
            ReloadIfChanged();
        }

        /// <summary>Reads the data file again when it changed since the last read (state taken from the file again).</summary>
        public void ReloadIfChanged()
        {
            lock (_lock)
            {
                DateTime time = File.GetLastWriteTimeUtc(_dataFile);
                if (time == _dataFileTime) return;
                _nodes = ReadDataFile(_dataFile);
                _dataFileTime = time;
                Log(string.Format("{0}: {1} node(s)", _dataFile, _nodes.Count));
                foreach (Node n in _nodes) Log("  " + n);
            }
        }

        /// <summary>
        /// One node a line: address (8 hex digits), type (luminaire, extender or io), then optional
        /// flags separated by commas or spaces and rssi=-NN. '#' starts a comment.
        /// </summary>
        private static List<Node> ReadDataFile(string path)
        {
            var nodes = new List<Node>();
            int lineNo = 0;
            foreach (string raw in File.ReadAllLines(path))
            {
                lineNo++;
                string line = raw.Split('#')[0].Trim();
                if (line.Length == 0) continue;
                string[] words = line.Split(new[] { ' ', '\t', ',' }, StringSplitOptions.RemoveEmptyEntries);
                var node = new Node();
                if (words.Length < 2 || !uint.TryParse(words[0], NumberStyles.HexNumber, CultureInfo.InvariantCulture, out node.Address))
                    throw new FormatException(string.Format("{0}:{1}: address (8 hex digits) and type expected", path, lineNo));
                switch (words[1].ToLowerInvariant())
                {
                    case "luminaire": node.Kind = NodeKind.Luminaire; break;
                    case "extender": node.Kind = NodeKind.Extender; break;
                    case "io": node.Kind = NodeKind.IO; break;
                    default: throw new FormatException(string.Format("{0}:{1}: type luminaire, extender or io expected", path, lineNo));
                }
                foreach (string word in words.Skip(2).Select(w => w.ToLowerInvariant()))
                {
                    if (word.StartsWith("rssi=", StringComparison.Ordinal) && int.TryParse(word.Substring(5), out node.Rssi)) continue;
                    if (!KnownFlags.Contains(word))
                        throw new FormatException(string.Format("{0}:{1}: unknown flag {2} (known: {3}, rssi=-NN)", path, lineNo, word, string.Join(" ", KnownFlags)));
                    node.FileFlags.Add(word);
                }
                var f = node.FileFlags;
                node.LampFault = f.Contains("lamp-fault");
                node.BatteryFault = f.Contains("battery-fault");
                node.CapacityFault = f.Contains("capacity-fault");
                node.ChargerFault = f.Contains("charger-fault");
                node.Emergency = f.Contains("emergency");
                node.Charging = f.Contains("charging");
                node.Maintained = f.Contains("maintained");
                node.CutOff = f.Contains("cutoff");
                node.Inhibit = f.Contains("inhibit");
                node.ForcedEmergency = f.Contains("forced-emergency");
                node.Silent = f.Contains("silent");
                node.Input1 = f.Contains("input1");
                node.Input2 = f.Contains("input2");
                node.DcSupply = f.Contains("dc-supply");
                node.VccFault = f.Contains("vcc-fault");
                node.Relay1 = f.Contains("relay1");
                node.Relay2 = f.Contains("relay2");
                nodes.Add(node);
            }
            return nodes;
        }

        /// <summary>
        /// Answers one command frame of the program. Returns the packets to send back (none when the
        /// frame asks for nothing that answers).
        /// </summary>
        public List<byte[]> Handle(byte[] frame)
        {
            ReloadIfChanged();
            if (frame.Length >= 11 && frame[7] == 'G' && frame[8] == 'W' && frame[9] == ':') return HandleNodeCommand(frame);
            if (frame.Length >= 11 && frame[7] == 'C' && frame[8] == 'P' && frame[9] == ':') return HandleGatewayCommand(frame);
            if (frame.Length >= 10 && frame[0] == frame.Length && frame[5] == 6 && frame[6] == 3) return HandleUsbGatewayCommand(frame);
            byte[] custom = CustomCommand(frame);
            if (custom != null)
            {
                Log("custom command: " + BitConverter.ToString(custom));
                // A command typed as a whole "GW:" or "CP:" frame is carried out.
                bool isFrame = custom.Length >= 11 && custom[9] == ':' && (custom[7] == 'G' && custom[8] == 'W' || custom[7] == 'C' && custom[8] == 'P');
                return isFrame ? Handle(custom) : new List<byte[]>();
            }
            Log("not a GW: or CP: frame, ignored: " + BitConverter.ToString(frame));
            return new List<byte[]>();
        }

        /// <summary>
        /// The custom command datagram (FrmMain.SendCustomCommand): four random bytes, then the command
        /// under AES with the key Encrypt.Hash(UID low byte first, 0000) and the IV Encrypt.Hash(random,
        /// 0000). Returns the command, or null when the frame is not one for this gateway.
        /// </summary>
        private byte[] CustomCommand(byte[] frame)
        {
            if (frame.Length < 20 || (frame.Length - 4) % 16 != 0) return null;
            var netRef = new byte[4];
            try
            {
                using (var aes = System.Security.Cryptography.Aes.Create())
                using (var decryptor = aes.CreateDecryptor(ProgramCode.Hash(BitConverter.GetBytes(Uid), netRef), ProgramCode.Hash(frame.Take(4).ToArray(), netRef)))
                {
                    return decryptor.TransformFinalBlock(frame, 4, frame.Length - 4);
                }
            }
            catch (System.Security.Cryptography.CryptographicException)
            {
                return null;
            }
        }

        private static Dictionary<byte, byte> Pairs(byte[] data, int start, int end)
        {
            var pairs = new Dictionary<byte, byte>();
            for (int i = start; i + 1 < end; i += 2) pairs[data[i]] = data[i + 1];
            return pairs;
        }

        private static byte Get(Dictionary<byte, byte> pairs, byte index)
        {
            byte v;
            return pairs.TryGetValue(index, out v) ? v : (byte)0;
        }

        /// <summary>"GW:" (FrmMain.SendCommand): address, then the encrypted [random, pairs, checksum].</summary>
        private List<byte[]> HandleNodeCommand(byte[] frame)
        {
            var replies = new List<byte[]>();
            uint address = BitConverter.ToUInt32(frame, 1);
            int count = frame[10];
            if (frame.Length < 11 + count || count < 4)
            {
                Log("GW: frame too short, ignored: " + BitConverter.ToString(frame));
                return replies;
            }
            byte[] plain = ProgramCode.Decrypt(frame.Skip(11).Take(count).ToArray());
            int sum = count;
            for (int i = 1; i < plain.Length - 1; i++) sum += plain[i];
            if ((byte)sum != plain[plain.Length - 1])
            {
                Log(string.Format("GW: checksum wrong ({0:X2}, {1:X2} expected), ignored: {2}", plain[plain.Length - 1], (byte)sum, BitConverter.ToString(plain)));
                return replies;
            }
            var p = Pairs(plain, 1, plain.Length - 1);
            byte cmd = Get(p, 1);
            bool broadcast = address == 0xFFFFFFFF || Get(p, 2) == 170;
            byte timeToSend = Get(p, 3);
            string moduleCommand = ProgramCode.GenDefName("ModuleCommand", Get(p, 4));
            uint newSid = (uint)(Get(p, 7) << 24 | Get(p, 8) << 16 | Get(p, 9) << 8 | Get(p, 10));
            byte ioCommand = Get(p, 11);
            lock (_lock)
            {
                // Address 00000000 reaches every wireless IO.
                List<Node> targets = broadcast ? _nodes.ToList()
                    : address == 0 ? _nodes.Where(n => n.Kind == NodeKind.IO).ToList() : _nodes.Where(n => n.Address == address).ToList();
                Log(string.Format("GW: {0} to {1}{2}{3}{4}: {5} node(s)", ProgramCode.CommandName(cmd), broadcast ? "all" : address.ToString("X8"),
                    Get(p, 4) != 0 ? ", module command " + (moduleCommand ?? Get(p, 4).ToString()) : "",
                    p.ContainsKey(6) ? string.Format(", new channel {0}, new SID {1:X8}", Get(p, 6), newSid) : "",
                    ioCommand != 0 ? string.Format(", IO command {0}", ioCommand) : "", targets.Count));
                foreach (Node node in targets)
                {
                    node.TimeToSend = timeToSend;
                    Apply(node, ProgramCode.GenDefName("Command", cmd), ioCommand);
                    MoveNode(node, moduleCommand, Get(p, 6), newSid);
                    if (!node.Silent) replies.Add(NodeStatus(node));
                }
                // The gateway's own module takes part in a broadcast network update.
                if (broadcast) UpdateGatewayNetwork(moduleCommand, Get(p, 6), newSid);
            }
            return replies;
        }

        /// <summary>Changes a node the way the command asks; tests end by themselves after TestSeconds.</summary>
        private void Apply(Node node, string cmd, byte ioCommand)
        {
            DateTime end = DateTime.Now.AddSeconds(TestSeconds);
            switch (cmd)
            {
                case "_START_LAMP_TEST":
                    // The test is not made again until it ends.
                    if (node.Kind == NodeKind.Luminaire) { node.LampTestUntil = end; node.LampTestMade = false; }
                    break;
                case "_START_BATTERY_TEST":
                    if (node.Kind == NodeKind.Luminaire) node.BatteryTestUntil = end;
                    break;
                case "_STOP_TEST":
                    node.LampTestUntil = node.BatteryTestUntil = node.ForcedUntil = DateTime.MinValue;
                    break;
                case "_FORCED_EMERGENCY":
                    if (node.Kind == NodeKind.Luminaire) node.ForcedUntil = end;
                    break;
                case "_RESET_FAULTS":
                    // Cleared until a test finds them again (the file says whether it will).
                    node.LampFault = node.BatteryFault = node.CapacityFault = node.ChargerFault = false;
                    break;
                case "_RESET_SOFTWARE":
                    node.LampTestUntil = node.BatteryTestUntil = node.ForcedUntil = DateTime.MinValue;
                    node.Inhibit = false;
                    break;
                case "_INIHIBIT_LUMINARY":
                    node.Inhibit = true;
                    break;
                case "_DIMMING_LEVEL_0": node.Dimming = 0; break;
                case "_DIMMING_LEVEL_20": node.Dimming = 20; break;
                case "_DIMMING_LEVEL_40": node.Dimming = 40; break;
                case "_DIMMING_LEVEL_60": node.Dimming = 60; break;
                case "_DIMMING_LEVEL_80": node.Dimming = 80; break;
                case "_DIMMING_LEVEL_100": node.Dimming = 100; break;
            }
            // IOCommand values are 0x80 plus bit 1 for output 1 and bit 2 for output 2 (GenDef.IOCommand).
            if (node.Kind == NodeKind.IO && (ioCommand & 0x80) != 0)
            {
                node.Relay1 = (ioCommand & 0x02) != 0;
                node.Relay2 = (ioCommand & 0x04) != 0;
            }
        }

        /// <summary>
        /// The network update of a node: NEW_ID keeps the new channel and SID (its status reports
        /// them), UPDATE_NOW moves it there, CANCEL_UPDATE forgets them.
        /// </summary>
        private void MoveNode(Node node, string moduleCommand, byte channel, uint sid)
        {
            if ((moduleCommand == "_NEW_ID" || moduleCommand == "_UPDATE_NOW") && sid != 0)
            {
                node.NewSid = sid;
                node.NewChannel = channel;
            }
            bool moves = moduleCommand == "_UPDATE_NOW" && node.NewSid != 0;
            if (moves)
            {
                node.Sid = node.NewSid;
                node.RfChannel = node.NewChannel;
            }
            if (moduleCommand == "_UPDATE_NOW" || moduleCommand == "_CANCEL_UPDATE")
            {
                node.NewSid = 0;
                node.NewChannel = 0;
            }
            if (moves) Log("moved: " + node);
        }

        /// <summary>
        /// Ends the tests whose time is up: a lamp test finds the file's lamp fault again, a battery
        /// test the file's battery faults. Returns the nodes whose state changed.
        /// </summary>
        public List<byte[]> Tick()
        {
            var replies = new List<byte[]>();
            lock (_lock)
            {
                DateTime now = DateTime.Now;
                foreach (Node node in _nodes)
                {
                    bool changed = false;
                    if (node.LampTestUntil != DateTime.MinValue && now >= node.LampTestUntil)
                    {
                        node.LampTestUntil = DateTime.MinValue;
                        node.LampTestMade = true;
                        node.LampFault = node.FileFlags.Contains("lamp-fault");
                        changed = true;
                    }
                    if (node.BatteryTestUntil != DateTime.MinValue && now >= node.BatteryTestUntil)
                    {
                        node.BatteryTestUntil = DateTime.MinValue;
                        node.BatteryFault = node.FileFlags.Contains("battery-fault");
                        node.CapacityFault = node.FileFlags.Contains("capacity-fault");
                        changed = true;
                    }
                    if (node.ForcedUntil != DateTime.MinValue && now >= node.ForcedUntil)
                    {
                        node.ForcedUntil = DateTime.MinValue;
                        changed = true;
                    }
                    if (changed)
                    {
                        Log("test over: " + node);
                        if (!node.Silent) replies.Add(NodeStatus(node));
                    }
                }
            }
            return replies;
        }

        /// <summary>The gateway's status and every answering node's status, as a gateway sends them now and then.</summary>
        public List<byte[]> AllStatus()
        {
            ReloadIfChanged();
            var replies = new List<byte[]> { GatewayStatus() };
            lock (_lock)
            {
                // The gateway's status goes out even when the node status cannot be made yet.
                foreach (Node node in _nodes.Where(n => !n.Silent))
                {
                    replies.AddRange(Try(() => new List<byte[]> { NodeStatus(node) }));
                }
            }
            return replies;
        }

        /// <summary>"CP:" (FrmMain.SendCommand2Gateway, IP): clear pairs 1-9 and a checksum.</summary>
        private List<byte[]> HandleGatewayCommand(byte[] frame)
        {
            int count = frame[10];
            int end = Math.Min(frame.Length - 1, 10 + count);
            int sum = 0;
            for (int i = 10; i < end; i++) sum += frame[i];
            if (end >= frame.Length || (byte)sum != frame[end])
            {
                Log("CP: checksum wrong, ignored: " + BitConverter.ToString(frame));
                return new List<byte[]>();
            }
            var p = Pairs(frame, 11, end);
            byte cmd = Get(p, 1);
            byte moduleCmd = Get(p, 8);
            lock (_lock)
            {
                TimeToSend = Get(p, 2);
                string moduleName = ProgramCode.GenDefName("ModuleCommand", moduleCmd);
                uint sid = (uint)(Get(p, 4) << 24 | Get(p, 5) << 16 | Get(p, 6) << 8 | Get(p, 7));
                Log(string.Format("CP: {0}{1}", ProgramCode.GatewayCommandName(cmd),
                    moduleCmd != 0 ? string.Format(", module command {0}, channel {1}, SID {2:X8}", moduleName ?? moduleCmd.ToString(), Get(p, 3), sid) : ""));
                UpdateGatewayNetwork(moduleName, Get(p, 3), sid);
            }
            return new List<byte[]> { GatewayStatus() };
        }

        /// <summary>
        /// USB gateway commands (FrmMain.SendCommand2Gateway, USB): 10 bytes "0A 00000000 06 03 cc 00 00"
        /// (cc 0x13 status request, 0x15 reset), or 40 bytes "28 00000000 06 03 03 ..." with either the
        /// configuration lock (6E 00/01) or a module command (00, RF channel, 31 s0 32 s1 33 s2 34 s3, SID
        /// low byte first). Each is answered with the gateway's status.
        /// </summary>
        private List<byte[]> HandleUsbGatewayCommand(byte[] frame)
        {
            lock (_lock)
            {
                if (frame.Length == 10)
                {
                    Log(frame[7] == 0x15 ? "USB: reset" : "USB: status request");
                }
                else if (frame.Length >= 18 && frame[8] == 0x6E)
                {
                    Log("USB: module configuration " + (frame[9] == 0 ? "locked" : "unlocked"));
                }
                else if (frame.Length >= 22 && frame[14] == 0x31)
                {
                    // The RSSI tester's layout (MultiFunctionalDevice): protocol mode and device
                    // type before the SID, which it listens to from now on.
                    RfChannelToGo = frame[9];
                    SidToGo = (uint)(frame[21] << 24 | frame[19] << 16 | frame[17] << 8 | frame[15]);
                    Log(string.Format("USB: RSSI tester set to channel {0}, SID {1:X8}, protocol mode {2}, device type {3}", RfChannelToGo, SidToGo, frame[11], frame[13]));
                    MoveGateway();
                }
                else if (frame.Length >= 18)
                {
                    // The gateway's layout (FrmMain.SendCommand2Gateway): the module takes the new
                    // network at once.
                    RfChannelToGo = frame[9];
                    SidToGo = (uint)(frame[17] << 24 | frame[15] << 16 | frame[13] << 8 | frame[11]);
                    Log(string.Format("USB: module command, channel {0}, SID {1:X8}", RfChannelToGo, SidToGo));
                    MoveGateway();
                }
            }
            return new List<byte[]> { GatewayStatus() };
        }

        /// <summary>
        /// The gateway's own network update (the caller holds the lock): NEW_ID and UPDATE_NOW give it
        /// the network to go to, UPDATE_NOW moves it there, CANCEL_UPDATE forgets it.
        /// </summary>
        private void UpdateGatewayNetwork(string moduleCommand, byte channel, uint sid)
        {
            switch (moduleCommand)
            {
                case "_UPDATE_NOW":
                case "_NEW_ID":
                    RfChannelToGo = channel;
                    SidToGo = sid;
                    if (moduleCommand == "_UPDATE_NOW") MoveGateway();
                    break;
                case "_CANCEL_UPDATE":
                    RfChannelToGo = 0;
                    SidToGo = 0;
                    break;
            }
        }

        /// <summary>The gateway goes to the network it was given (the caller holds the lock).</summary>
        private void MoveGateway()
        {
            if (SidToGo == 0) return;
            Sid = SidToGo;
            RfChannel = RfChannelToGo;
            SidToGo = 0;
            RfChannelToGo = 0;
            Log(string.Format("moved to SID {0:X8}, channel {1}", Sid, RfChannel));
        }

        /// <summary>Tells which parts of the program that the answers need are missing (or do not fit).</summary>
        public static List<string> CheckProgramCode()
        {
            var warnings = new List<string>();
            var checks = new List<Tuple<string, Func<object>>>
            {
                Tuple.Create("CTU_Encrypt (node status)", (Func<object>)(() => ProgramCode.Encrypt(new byte[] { 1, 2 }))),
                Tuple.Create("Ixneria_Status_Fields_Identifiers (luminaire status)", (Func<object>)(() => ProgramCode.Field("Ixneria_Status_Fields_Identifiers", "MODULE_TYPE_AND_FLAGS"))),
                Tuple.Create("PID.Extender_* (extender status)", (Func<object>)(() => ProgramCode.Field("PID", "Extender_Module_Type_And_Flags")))
            };
            foreach (var check in checks)
            {
                try
                {
                    object value = check.Item2();
                    // LuminaireCommPack takes the node type from the pair numbered 11.
                    if (value is byte && (byte)value != 11)
                        warnings.Add(string.Format("{0}: the type field is numbered {1}, LuminaireCommPack reads the pair numbered 11", check.Item1, value));
                }
                catch (Exception ex)
                {
                    Exception inner = ex is System.Reflection.TargetInvocationException && ex.InnerException != null ? ex.InnerException : ex;
                    warnings.Add(check.Item1 + ": " + inner.Message);
                }
            }
            return warnings;
        }

        /// <summary>Runs one answering step; a failure (such as a part of the program that is missing) is logged and answers nothing.</summary>
        public List<byte[]> Try(Func<List<byte[]>> answer)
        {
            try
            {
                return answer();
            }
            catch (Exception ex)
            {
                Exception inner = ex is System.Reflection.TargetInvocationException && ex.InnerException != null ? ex.InnerException : ex;
                Log("cannot answer: " + inner.Message);
                return new List<byte[]>();
            }
        }

        /// <summary>
        /// The packet header that LuminaireCommPack reads: length, system ID and UID (low byte first),
        /// RSSI (minus twice the dBm), network level, hop count, message counter, latency, packet
        /// type, detail; then the payload.
        /// </summary>
        private byte[] Packet(uint sid, uint uid, int rssi, ushort counter, byte[] payload)
        {
            var packet = new byte[18 + payload.Length];
            if (packet.Length > 255) throw new InvalidOperationException("packet too long");
            packet[0] = (byte)packet.Length;
            BitConverter.GetBytes(sid).CopyTo(packet, 1);
            BitConverter.GetBytes(uid).CopyTo(packet, 5);
            packet[9] = (byte)Math.Min(255, Math.Max(0, -2 * rssi));
            packet[10] = 1;
            packet[11] = 1;
            packet[12] = (byte)(counter >> 8);
            packet[13] = (byte)counter;
            packet[14] = 0;
            packet[15] = 20;
            packet[16] = ProgramCode.DataPacketType;
            packet[17] = ProgramCode.PayloadDetail;
            payload.CopyTo(packet, 18);
            return packet;
        }

        /// <summary>Gateway status: prefix, length, clear field pairs (GatewayRTStatus), checksum of length and pairs.</summary>
        public byte[] GatewayStatus()
        {
            lock (_lock)
            {
                var pairs = new List<byte>
                {
                    1, GatewayType, 2, RfChannel, 3, VersionHigh, 0x0A, VersionLow, 4, 0, 5, TimeToSend,
                    6, (byte)(SidToGo >> 24), 7, (byte)(SidToGo >> 16), 8, (byte)(SidToGo >> 8), 9, (byte)SidToGo,
                    0x0B, VersionHigh, 0x0C, VersionLow, 0x0D, RfChannelToGo
                };
                var payload = new List<byte>(Encoding.ASCII.GetBytes(ProgramCode.GatewayStatusPrefix));
                byte length = (byte)(pairs.Count + 1);
                payload.Add(length);
                payload.AddRange(pairs);
                payload.Add((byte)(length + pairs.Sum(b => b)));
                return Packet(Sid, Uid, -40, ++_counter, payload.ToArray());
            }
        }

        /// <summary>
        /// Node status: prefix, length, then encrypted [random, field pairs, checksum of length,
        /// random and pairs]; the pair numbered 11 carries the node type in its low nibble.
        /// </summary>
        private byte[] NodeStatus(Node node)
        {
            var pairs = new List<byte>();
            switch (node.Kind)
            {
                case NodeKind.Luminaire: LuminairePairs(node, pairs); break;
                case NodeKind.Extender: ExtenderPairs(node, pairs); break;
                default: IOPairs(node, pairs); break;
            }
            var random = new byte[1];
            using (var rng = RandomNumberGenerator.Create()) rng.GetBytes(random);
            var plain = new List<byte> { random[0] };
            plain.AddRange(pairs);
            byte length = (byte)(plain.Count + 1);
            plain.Add((byte)(length + plain.Sum(b => b)));
            var payload = new List<byte>(Encoding.ASCII.GetBytes(ProgramCode.NodeStatusPrefix));
            payload.Add(length);
            payload.AddRange(ProgramCode.Encrypt(plain.ToArray()));
            return Packet(node.Sid ?? Sid, node.Address, node.Rssi, ++node.Counter, payload.ToArray());
        }

        private void Add(List<byte> pairs, string enumName, string member, int value)
        {
            pairs.Add(ProgramCode.Field(enumName, member));
            pairs.Add((byte)value);
        }

        private void LuminairePairs(Node n, List<byte> pairs)
        {
            const string F = "Ixneria_Status_Fields_Identifiers";
            // LuminaireStatus: STATUS bits 0 mains fault (in emergency), 1 charger fault, 2 lamp fault,
            // 3 battery capacity fault, 4 lamp test running, 5 battery test running, 6 charging, 7 maintained.
            int status = (n.Emergency ? 0x01 : 0) | (n.ChargerFault ? 0x02 : 0) | (n.LampFault ? 0x04 : 0) | (n.CapacityFault ? 0x08 : 0)
                         | (n.InLampTest ? 0x10 : 0) | (n.InBatteryTest ? 0x20 : 0) | (n.Charging ? 0x40 : 0) | (n.Maintained ? 0x80 : 0);
            Add(pairs, F, "STATUS", status);
            // Model high nibble 0; bit 5 battery fault, 6 battery cut-off, 7 inhibit.
            Add(pairs, F, "LUMINAIRE_MODEL_HIGH_AND_FLAGS", (n.BatteryFault ? 0x20 : 0) | (n.CutOff ? 0x40 : 0) | (n.Inhibit ? 0x80 : 0));
            Add(pairs, F, "LUMINAIRE_MODEL_LOW_DIGITS", 1);
            // Node type 4 in the low nibble; bit 5 forced emergency, bit 6 lamp test made.
            Add(pairs, F, "MODULE_TYPE_AND_FLAGS", (int)NodeKind.Luminaire | (n.InForcedEmergency ? 0x20 : 0) | (n.LampTestMade ? 0x40 : 0));
            Add(pairs, F, "VERSION_HIGH_DIGITS", VersionHigh);
            Add(pairs, F, "VERSION_LOW_DIGITS", VersionLow);
            Add(pairs, F, "MODULE_VERSION", VersionHigh);
            Add(pairs, F, "TIME_TO_SEND", n.TimeToSend);
            Add(pairs, F, "SEND_COUNTER", n.Counter & 0xFF);
            // The SID and channel fields tell the network the node is to move to (0 when none).
            Add(pairs, F, "SID_3", (int)(n.NewSid >> 24));
            Add(pairs, F, "SID_2", (int)(n.NewSid >> 16));
            Add(pairs, F, "SID_1", (int)(n.NewSid >> 8));
            Add(pairs, F, "SID_0", (int)n.NewSid);
            Add(pairs, F, "RF_CHANNEL", n.NewChannel);
            Add(pairs, F, "DIMMING_LEVEL", n.Dimming);
        }

        private void ExtenderPairs(Node n, List<byte> pairs)
        {
            const string P = "PID";
            Add(pairs, P, "Extender_Module_Type_And_Flags", (int)NodeKind.Extender);
            Add(pairs, P, "Extender_Version_high", VersionHigh);
            Add(pairs, P, "Extender_Version_low", VersionLow);
            Add(pairs, P, "Extender_Module_Version", VersionHigh);
            Add(pairs, P, "Extender_TimeToSend", TimeToSend);
            Add(pairs, P, "Extender_SID3", (int)(n.NewSid >> 24));
            Add(pairs, P, "Extender_SID2", (int)(n.NewSid >> 16));
            Add(pairs, P, "Extender_SID1", (int)(n.NewSid >> 8));
            Add(pairs, P, "Extender_SID0", (int)n.NewSid);
            Add(pairs, P, "Extender_RFChannel", n.NewChannel);
        }

        private void IOPairs(Node n, List<byte> pairs)
        {
            // WirelessIOStatus reads literal numbers: 1 status (bit 0 relay 1, 1 relay 2, 2 input 1,
            // 3 input 2, 4 VCC not OK, 5 DC supply), 10 module version, 11 type and flags, 12 time to
            // send, 13 send counter, 14-17 SID high byte first, 18 RF channel (of the network to move to).
            int status = (n.Relay1 ? 0x01 : 0) | (n.Relay2 ? 0x02 : 0) | (n.Input1 ? 0x04 : 0) | (n.Input2 ? 0x08 : 0)
                         | (n.VccFault ? 0x10 : 0) | (n.DcSupply ? 0x20 : 0);
            pairs.AddRange(new byte[]
            {
                1, (byte)status, 10, VersionHigh, 11, (byte)NodeKind.IO, 12, n.TimeToSend, 13, (byte)n.Counter,
                14, (byte)(n.NewSid >> 24), 15, (byte)(n.NewSid >> 16), 16, (byte)(n.NewSid >> 8), 17, (byte)n.NewSid, 18, n.NewChannel
            });
        }
    }
}
