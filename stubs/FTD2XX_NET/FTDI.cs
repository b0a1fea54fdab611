// Stand-in for FTDI's managed D2XX wrapper (FTD2XX_NET.dll, class FTDI) and its native driver:
// only the members 005_FT's FT.vb calls. Behind it sits one simulated force-plate controller
// (Controller.cs), described as "FORCEPLATE CONTROLLER". It is plugged in only while the
// environment variable FTD2XX_STANDIN_CONTROLLER is set; otherwise OpenByDescription finds no device.
using System;
using System.Collections.Generic;
using System.Text;

namespace FTD2XX_NET
{
    public class FTDI
    {
        public enum FT_STATUS
        {
            FT_OK = 0,
            FT_DEVICE_NOT_FOUND = 2,
            FT_DEVICE_NOT_OPENED = 3,
        }

        public enum FT_DEVICE
        {
            FT_DEVICE_232R = 5,
        }

        const string Description = "FORCEPLATE CONTROLLER";
        // One controller per process: like a powered unit, it keeps its settings between opens.
        static readonly Controller controller = new Controller();

        bool open;
        readonly List<byte> rx = new List<byte>();

        FT_STATUS Status => open ? FT_STATUS.FT_OK : FT_STATUS.FT_DEVICE_NOT_OPENED;

        public FT_STATUS OpenByDescription(string description)
        {
            if (Environment.GetEnvironmentVariable("FTD2XX_STANDIN_CONTROLLER") == null || description != Description)
                return FT_STATUS.FT_DEVICE_NOT_FOUND;
            open = true;
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS Close()
        {
            FT_STATUS status = Status;
            open = false;
            return status;
        }

        public FT_STATUS SetBaudRate(uint baudRate) => Status;
        public FT_STATUS SetDataCharacteristics(byte dataBits, byte stopBits, byte parity) => Status;
        public FT_STATUS SetFlowControl(ushort flowControl, byte xon, byte xoff) => Status;
        public FT_STATUS SetTimeouts(uint readTimeout, uint writeTimeout) => Status;
        public FT_STATUS SetLatency(byte latency) => Status;
        public FT_STATUS InTransferSize(uint inTransferSize) => Status;

        // FT writes one LF-terminated command line at a time; the controller's reply, if any,
        // comes back LF-terminated.
        public FT_STATUS Write(string dataBuffer, int numBytesToWrite, ref uint numBytesWritten)
        {
            if (!open) return FT_STATUS.FT_DEVICE_NOT_OPENED;
            lock (controller)
            {
                string reply = controller.Command(dataBuffer.Substring(0, numBytesToWrite).TrimEnd('\n'));
                if (reply != null) rx.AddRange(Encoding.ASCII.GetBytes(reply + "\n"));
            }
            numBytesWritten = (uint)numBytesToWrite;
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS Read(byte[] dataBuffer, uint numBytesToRead, ref uint numBytesRead)
        {
            if (!open) return FT_STATUS.FT_DEVICE_NOT_OPENED;
            lock (controller)
            {
                controller.Stream(rx);
                int n = Math.Min((int)numBytesToRead, rx.Count);
                rx.CopyTo(0, dataBuffer, 0, n);
                rx.RemoveRange(0, n);
                numBytesRead = (uint)n;
            }
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS Read(out string dataBuffer, uint numBytesToRead, ref uint numBytesRead)
        {
            byte[] bytes = new byte[numBytesToRead];
            FT_STATUS status = Read(bytes, numBytesToRead, ref numBytesRead);
            dataBuffer = Encoding.ASCII.GetString(bytes, 0, (int)numBytesRead);
            return status;
        }

        public FT_STATUS GetRxBytesAvailable(ref uint rxQueue)
        {
            if (!open) return FT_STATUS.FT_DEVICE_NOT_OPENED;
            lock (controller)
            {
                controller.Stream(rx);
                rxQueue = (uint)rx.Count;
            }
            return FT_STATUS.FT_OK;
        }

        // FT purges both ways (mask 3); only received bytes are ever held here.
        public FT_STATUS Purge(uint purgeMask)
        {
            if (!open) return FT_STATUS.FT_DEVICE_NOT_OPENED;
            lock (controller) rx.Clear();
            return FT_STATUS.FT_OK;
        }

        public FT_STATUS GetModemStatus(ref byte modemStatus)
        {
            modemStatus = 0;
            return Status;
        }

        public FT_STATUS GetDeviceType(ref FT_DEVICE deviceType)
        {
            deviceType = FT_DEVICE.FT_DEVICE_232R;
            return Status;
        }

        public FT_STATUS GetDeviceID(ref uint deviceID)
        {
            deviceID = 0x04036001;
            return Status;
        }

        public FT_STATUS GetSerialNumber(out string serialNumber)
        {
            serialNumber = "SIM" + controller.Serial;
            return Status;
        }

        public FT_STATUS GetDescription(out string description)
        {
            description = Description;
            return Status;
        }

        // Versions are this stand-in's own assembly version, packed as major.minor.build in 3 bytes.
        public FT_STATUS GetDriverVersion(ref uint driverVersion)
        {
            driverVersion = PackedVersion();
            return Status;
        }

        public FT_STATUS GetLibraryVersion(ref uint libraryVersion)
        {
            libraryVersion = PackedVersion();
            return FT_STATUS.FT_OK;
        }

        static uint PackedVersion()
        {
            Version v = typeof(FTDI).Assembly.GetName().Version;
            return (uint)((v.Major << 16) | (v.Minor << 8) | v.Build);
        }
    }
}
