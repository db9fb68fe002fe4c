// Stand-in for the FTDI USB driver library FTD2XX_NET (not served here): the FTDI class with
// the members the program calls, working on the stand-in devices of StandInDevice.cs.
using System.Collections.Generic;
using System.Threading;

namespace FTD2XX_NET
{
    public class FTDI
    {
        public enum FT_STATUS
        {
            FT_OK = 0,
            FT_OTHER_ERROR = 1
        }

        public class FT_DEVICE_INFO_NODE
        {
            /// <summary>1 while the device is open.</summary>
            public uint Flags;
            public string Description;
        }

        public class FT_PURGE
        {
            public const uint FT_PURGE_RX = 1;
        }

        public class FT_EVENTS
        {
            public const uint FT_EVENT_RXCHAR = 1;
        }

        // Read into a local before use: the reader threads may meet a Close from the UI thread.
        private StandInDevice _device;

        public bool IsOpen
        {
            get { return _device != null; }
        }

        public FT_STATUS GetNumberOfDevices(ref uint devcount)
        {
            devcount = (uint)StandInDevice.All.Count;
            return FT_STATUS.FT_OK;
        }

        /// <summary>Fills the given list, one entry per present device.</summary>
        public FT_STATUS GetDeviceList(FT_DEVICE_INFO_NODE[] devicelist)
        {
            IList<StandInDevice> devices = StandInDevice.All;
            if (devicelist == null || devicelist.Length < devices.Count) return FT_STATUS.FT_OTHER_ERROR;
            for (int i = 0; i < devices.Count; i++)
            {
                devicelist[i] = new FT_DEVICE_INFO_NODE
                {
                    Flags = devices[i].OpenCount > 0 ? 1u : 0u,
                    Description = devices[i].Description
                };
            }
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS OpenByIndex(uint index)
        {
            IList<StandInDevice> devices = StandInDevice.All;
            if (_device != null || index >= devices.Count) return FT_STATUS.FT_OTHER_ERROR;
            _device = devices[(int)index];
            lock (_device) _device.OpenCount++;
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS Close()
        {
            StandInDevice device = Interlocked.Exchange(ref _device, null);
            if (device == null) return FT_STATUS.FT_OTHER_ERROR;
            lock (device) device.OpenCount--;
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS GetCOMPort(ref string comPortName)
        {
            StandInDevice device = _device;
            if (device == null) return FT_STATUS.FT_OTHER_ERROR;
            comPortName = device.ComPort;
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS GetSerialNumber(ref string serialNumber)
        {
            StandInDevice device = _device;
            if (device == null) return FT_STATUS.FT_OTHER_ERROR;
            serialNumber = device.SerialNumber;
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS ResetDevice()
        {
            StandInDevice device = _device;
            if (device == null) return FT_STATUS.FT_OTHER_ERROR;
            device.Reset();
            return FT_STATUS.FT_OK;
        }

        /// <summary>Bit 1 drops the bytes waiting to be read; nothing waits to be sent.</summary>
        public FT_STATUS Purge(uint purgemask)
        {
            StandInDevice device = _device;
            if (device == null) return FT_STATUS.FT_OTHER_ERROR;
            if ((purgemask & FT_PURGE.FT_PURGE_RX) != 0) device.ClearReceived();
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS SetBaudRate(uint BaudRate)
        {
            return _device == null ? FT_STATUS.FT_OTHER_ERROR : FT_STATUS.FT_OK;
        }

        public FT_STATUS SetDataCharacteristics(byte DataBits, byte StopBits, byte Parity)
        {
            return _device == null ? FT_STATUS.FT_OTHER_ERROR : FT_STATUS.FT_OK;
        }

        public FT_STATUS SetBitMode(byte ucMask, byte ucBitMode)
        {
            StandInDevice device = _device;
            if (device == null) return FT_STATUS.FT_OTHER_ERROR;
            device.SetBitMode(ucMask, ucBitMode);
            return FT_STATUS.FT_OK;
        }

        /// <summary>The handle is set whenever bytes arrive to be read.</summary>
        public FT_STATUS SetEventNotification(uint eventmask, EventWaitHandle eventhandle)
        {
            StandInDevice device = _device;
            if (device == null) return FT_STATUS.FT_OTHER_ERROR;
            device.SetRxEvent((eventmask & FT_EVENTS.FT_EVENT_RXCHAR) != 0 ? eventhandle : null);
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS GetRxBytesAvailable(ref uint RxQueue)
        {
            StandInDevice device = _device;
            if (device == null) return FT_STATUS.FT_OTHER_ERROR;
            RxQueue = (uint)device.Available;
            return FT_STATUS.FT_OK;
        }

        /// <summary>Reads up to numBytesToRead of the bytes waiting; does not wait for more.</summary>
        public FT_STATUS Read(byte[] dataBuffer, uint numBytesToRead, ref uint numBytesRead)
        {
            numBytesRead = 0;
            StandInDevice device = _device;
            if (device == null || dataBuffer == null) return FT_STATUS.FT_OTHER_ERROR;
            numBytesRead = (uint)device.Read(dataBuffer, (int)numBytesToRead);
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS Write(byte[] dataBuffer, int numBytesToWrite, ref uint numBytesWritten)
        {
            numBytesWritten = 0;
            StandInDevice device = _device;
            if (device == null || dataBuffer == null || numBytesToWrite < 0 || numBytesToWrite > dataBuffer.Length)
                return FT_STATUS.FT_OTHER_ERROR;
            var data = new byte[numBytesToWrite];
            System.Array.Copy(dataBuffer, data, numBytesToWrite);
            device.Write(data);
            numBytesWritten = (uint)numBytesToWrite;
            return FT_STATUS.FT_OK;
        }
    }
}
