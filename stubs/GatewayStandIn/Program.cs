// Stand-in for a gateway on the network (not to be had here). It listens for the program's UDP
// frames on a loopback address (default 127.0.0.2:1200, with SO_REUSEADDR beside the program's
// 0.0.0.0:1200), answers the gateway "CP:" requests with a gateway-status packet and the "GW:" node
// commands with the status packets of the addressed nodes, which it reads from a data file
// (Gateway.cs), and sends them to the program's port 1200 in the program's datagram form: 17
// characters that the program skips, then the hex text of the packets. The answers come from
// GatewaySim (stubs/GatewaySim), which the USB gateway stand-in (FTD2XX_NET) uses too.
//   mono GatewayStandIn.exe <data file> [--ip 127.0.0.2] [--sid HEX] [--channel N] [--uid HEX]
//        [--version H.L] [--test-seconds N] [--every SECONDS] [--reply-to IP]
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using GatewaySim;

namespace GatewayStandIn
{
    internal static class Program
    {
        private const int Port = 1200;
        private static readonly object SendLock = new object();

        private static int Main(string[] args)
        {
            string dataFile = null;
            var ip = IPAddress.Parse("127.0.0.2");
            IPAddress replyTo = null;
            uint? uid = null;
            uint sid = 1;
            byte channel = 13, versionHigh = 1, versionLow = 0;
            int testSeconds = 30, every = 0;
            try
            {
                for (int i = 0; i < args.Length; i++)
                {
                    string value = i + 1 < args.Length ? args[i + 1] : null;
                    switch (args[i])
                    {
                        case "--ip": ip = IPAddress.Parse(Need(value, "--ip")); i++; break;
                        case "--reply-to": replyTo = IPAddress.Parse(Need(value, "--reply-to")); i++; break;
                        case "--sid": sid = uint.Parse(Need(value, "--sid"), NumberStyles.HexNumber, CultureInfo.InvariantCulture); i++; break;
                        case "--uid": uid = uint.Parse(Need(value, "--uid"), NumberStyles.HexNumber, CultureInfo.InvariantCulture); i++; break;
                        case "--channel": channel = byte.Parse(Need(value, "--channel"), CultureInfo.InvariantCulture); i++; break;
                        case "--test-seconds": testSeconds = int.Parse(Need(value, "--test-seconds"), CultureInfo.InvariantCulture); i++; break;
                        case "--every": every = int.Parse(Need(value, "--every"), CultureInfo.InvariantCulture); i++; break;
                        case "--version":
                            string[] parts = Need(value, "--version").Split('.');
                            versionHigh = byte.Parse(parts[0], CultureInfo.InvariantCulture);
                            versionLow = parts.Length > 1 ? byte.Parse(parts[1], CultureInfo.InvariantCulture) : (byte)0;
                            i++;
                            break;
                        case "-h":
                        case "--help":
                            return Usage(null);
                        default:
                            if (args[i].StartsWith("--", StringComparison.Ordinal) || dataFile != null) return Usage("unknown argument " + args[i]);
                            dataFile = args[i];
                            break;
                    }
                }
                if (dataFile == null) return Usage("no data file given");
                // LuminaireCommPack drops a luminaire whose pairs 6 and 7 (the version digits) are
                // both 0 or 255, as an unaddressed one.
                if ((versionHigh == 0 || versionHigh == 255) && (versionLow == 0 || versionLow == 255))
                    return Usage("--version: 0.0 (or 255) reads as an unaddressed luminaire in the program");
            }
            catch (FormatException ex)
            {
                return Usage(ex.Message);
            }
            catch (OverflowException ex)
            {
                return Usage(ex.Message);
            }

            Gateway gateway;
            try
            {
                gateway = new Gateway(dataFile);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine("gateway stand-in: " + ex.Message);
                return 1;
            }
            byte[] ipBytes = ip.GetAddressBytes();
            gateway.Sid = sid;
            gateway.Uid = uid ?? (uint)(ipBytes[0] << 24 | ipBytes[1] << 16 | ipBytes[2] << 8 | ipBytes[3]);
            gateway.RfChannel = channel;
            gateway.VersionHigh = versionHigh;
            gateway.VersionLow = versionLow;
            gateway.TestSeconds = testSeconds;
            gateway.Log = line => Console.WriteLine("{0:HH:mm:ss} {1}", DateTime.Now, line);
            foreach (string warning in Gateway.CheckProgramCode()) Console.WriteLine("warning: " + warning);

            var socket = new Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp);
            socket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            try
            {
                socket.Bind(new IPEndPoint(ip, Port));
            }
            catch (SocketException ex)
            {
                Console.Error.WriteLine("gateway stand-in: cannot listen on {0}:{1}: {2}", ip, Port, ex.Message);
                return 1;
            }
            gateway.Log(string.Format("gateway {0}:{1}, UID {2:X8}, SID {3:X8}, RF channel {4}, version {5}.{6}; enter {0} as the gateway's IP in the program",
                ip, Port, gateway.Uid, sid, channel, versionHigh, versionLow));

            // Until the program's first frame shows its address, a loopback gateway sends to 127.0.0.1.
            IPAddress program = replyTo ?? (IPAddress.IsLoopback(ip) ? IPAddress.Loopback : null);
            var timer = new Thread(() =>
            {
                DateTime next = DateTime.Now.AddSeconds(every);
                while (true)
                {
                    Thread.Sleep(500);
                    IPAddress to = program;
                    if (to == null) continue;
                    Send(socket, ip, to, gateway.Try(gateway.Tick));
                    if (every > 0 && DateTime.Now >= next)
                    {
                        next = DateTime.Now.AddSeconds(every);
                        Send(socket, ip, to, gateway.Try(gateway.AllStatus));
                    }
                }
            }) { IsBackground = true, Name = "timer" };
            timer.Start();

            var buffer = new byte[2048];
            while (true)
            {
                EndPoint from = new IPEndPoint(IPAddress.Any, 0);
                int n = socket.ReceiveFrom(buffer, ref from);
                var sender = (IPEndPoint)from;
                byte[] frame = buffer.Take(n).ToArray();
                // The program answers on its own port 1200, whatever port it sent from; a frame sent
                // from this very address (the program on the same loopback address) is answered on
                // 127.0.0.1.
                IPAddress to = replyTo ?? (sender.Address.Equals(ip) ? IPAddress.Loopback : sender.Address);
                program = to;
                Send(socket, ip, to, gateway.Try(() => gateway.Handle(frame)));
            }
        }

        private static string Need(string value, string name)
        {
            if (value == null) throw new FormatException(name + " needs a value");
            return value;
        }

        private static int Usage(string error)
        {
            if (error != null) Console.Error.WriteLine("gateway stand-in: " + error);
            Console.Error.WriteLine("usage: mono GatewayStandIn.exe <data file> [--ip 127.0.0.2] [--sid HEX] [--channel N] [--uid HEX]");
            Console.Error.WriteLine("       [--version H.L] [--test-seconds N] [--every SECONDS] [--reply-to IP]");
            Console.Error.WriteLine("data file: one node a line: ADDRESS(8 hex) luminaire|extender|io [flags] [rssi=-NN]");
            return error == null ? 0 : 2;
        }

        /// <summary>One datagram: 17 characters the program skips (the gateway's address), then the packets as hex text.</summary>
        private static void Send(Socket socket, IPAddress own, IPAddress to, List<byte[]> packets)
        {
            if (packets.Count == 0) return;
            var text = new StringBuilder(own.ToString().PadLeft(17));
            foreach (byte[] packet in packets)
            {
                foreach (byte b in packet) text.Append(b.ToString("X2", CultureInfo.InvariantCulture));
            }
            byte[] datagram = Encoding.ASCII.GetBytes(text.ToString());
            lock (SendLock)
            {
                socket.SendTo(datagram, new IPEndPoint(to, Port));
            }
            Console.WriteLine("{0:HH:mm:ss} sent {1} packet(s) to {2}:{3}", DateTime.Now, packets.Count, to, Port);
        }
    }
}
