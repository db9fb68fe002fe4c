// The USB side of the gateway stand-in: the FTD2XX_NET stand-in calls Attach for each device it
// reports. When DRADETOR_GATEWAY_NODES names a data file (the same form as for stubs/GatewayStandIn),
// the device answers what the program writes to it as a gateway with those nodes: binary packets,
// as the program's USB reader (FrmMain.ReadFtdiPacketsByHeader) expects. DRADETOR_GATEWAY_EVERY
// (seconds) also sends every status that often. Unset: the device answers nothing.
using System;
using System.Collections.Generic;
using System.Threading;

namespace GatewaySim
{
    public static class UsbGateway
    {
        public const string NodesVariable = "DRADETOR_GATEWAY_NODES";
        public const string EveryVariable = "DRADETOR_GATEWAY_EVERY";

        /// <summary>
        /// Makes the device with this serial number a gateway: onWritten receives a handler for each
        /// block the program writes; send queues bytes for the program to read.
        /// </summary>
        public static void Attach(string serialNumber, Action<byte[]> send, Action<Action<byte[]>> onWritten)
        {
            string dataFile = Environment.GetEnvironmentVariable(NodesVariable);
            if (string.IsNullOrEmpty(dataFile)) return;
            Gateway gateway;
            try
            {
                gateway = new Gateway(dataFile);
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine("USB gateway {0}: {1}", serialNumber, ex.Message);
                return;
            }
            // A UID of the serial number's own: its FNV-1a hash.
            uint uid = 2166136261;
            foreach (char c in serialNumber) uid = (uid ^ c) * 16777619;
            gateway.Uid = uid;
            gateway.Log = line => Console.WriteLine("{0:HH:mm:ss} USB gateway {1}: {2}", DateTime.Now, serialNumber, line);
            Action<List<byte[]>> sendAll = packets =>
            {
                foreach (byte[] packet in packets) send(packet);
            };
            onWritten(data => sendAll(gateway.Try(() => gateway.Handle(data))));

            int every;
            int.TryParse(Environment.GetEnvironmentVariable(EveryVariable), out every);
            var timer = new Thread(() =>
            {
                DateTime next = DateTime.Now.AddSeconds(every);
                while (true)
                {
                    Thread.Sleep(500);
                    sendAll(gateway.Try(gateway.Tick));
                    if (every > 0 && DateTime.Now >= next)
                    {
                        next = DateTime.Now.AddSeconds(every);
                        sendAll(gateway.Try(gateway.AllStatus));
                    }
                }
            }) { IsBackground = true, Name = "USB gateway " + serialNumber };
            timer.Start();
        }
    }
}
