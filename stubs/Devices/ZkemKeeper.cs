// Stand-in for the zkemkeeper COM library (class CZKEM) of the fingerprint time clocks that HR reads
// attendance logs from (TimesEmployeeController), written from HR's calls only. No clock device is
// here: the stand-in never connects, so Connect_Net answers False and the reads fail with an error
// code, and the program takes its "cannot connect" path. A device's protocol is not rebuilt.
using System.Runtime.InteropServices;

namespace zkemkeeper
{
    [ComVisible(true)]
    [ProgId("zkemkeeper.CZKEM")]
    public class CZKEM
    {
        int lastError;
        bool connected;

        /// <summary>Opens a connection to the clock at ip:port; there is no device, so it fails.</summary>
        public bool Connect_Net(string IPAdd, int Portl)
        {
            connected = false;
            lastError = -1;
            return false;
        }

        public void Disconnect()
        {
            connected = false;
        }

        public bool EnableDevice(int dwMachineNumber, bool bFlag)
        {
            return Answer();
        }

        /// <summary>Loads the attendance log from the device into its buffer.</summary>
        public bool ReadGeneralLogData(int dwMachineNumber)
        {
            return Answer();
        }

        /// <summary>Next record of the buffered log (string enrol numbers); False when none is left.</summary>
        public bool SSR_GetGeneralLogData(int dwMachineNumber, ref string dwEnrollNumber, ref int dwVerifyMode, ref int dwInOutMode,
            ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute, ref int dwSecond, ref int dwWorkCode)
        {
            return false;
        }

        /// <summary>Next record of the buffered log (numeric enrol numbers); False when none is left.</summary>
        public bool GetAllGLogData(int dwMachineNumber, ref int dwTMachineNumber, ref int dwEnrollNumber, ref int dwEMachineNumber,
            ref int dwVerifyMode, ref int dwInOutMode, ref int dwYear, ref int dwMonth, ref int dwDay, ref int dwHour, ref int dwMinute)
        {
            return false;
        }

        public bool ClearGLog(int dwMachineNumber)
        {
            return Answer();
        }

        public bool RefreshData(int dwMachineNumber)
        {
            return Answer();
        }

        public bool GetLastError(ref int dwErrorCode)
        {
            dwErrorCode = lastError;
            return true;
        }

        bool Answer()
        {
            if (!connected) { lastError = -1; return false; }
            lastError = 0;
            return true;
        }
    }
}
