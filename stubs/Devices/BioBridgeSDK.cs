// Stand-in for the BioBridgeSDKLib COM library (class BioBridgeSDK) of the second kind of fingerprint time clock
// that HR reads attendance logs from (TimesEmployeeController), written from HR's calls only. Its
// methods answer 0 for success and another value for failure. No clock device is here: the
// stand-in never connects, so Connect_TCPIP answers -1 and the program takes its "cannot
// connect" path. A device's protocol is not rebuilt.
using System.Runtime.InteropServices;

namespace BioBridgeSDKLib
{
    [ComVisible(true)]
    [ProgId("BioBridgeSDKLib.BioBridgeSDK")]
    public class BioBridgeSDK
    {
        const int Failed = -1;
        bool connected;

        /// <summary>Opens a connection to the clock at ip:port; there is no device, so it fails.</summary>
        public int Connect_TCPIP(string model, int machineNumber, string ipAddress, int port, int password)
        {
            connected = false;
            return Failed;
        }

        public int Disconnect()
        {
            connected = false;
            return 0;
        }

        public int DisableDevice()
        {
            return Answer();
        }

        public int EnableDevice()
        {
            return Answer();
        }

        /// <summary>Loads the attendance log into the buffer and gives its record count.</summary>
        public int ReadGeneralLog(ref int logCount)
        {
            logCount = 0;
            return Answer();
        }

        /// <summary>Next record of the buffered log; non-zero when none is left.</summary>
        public int GetGeneralLog(ref int enrollNumber, ref int year, ref int month, ref int day, ref int hour, ref int minute,
            ref int second, ref int inOutMode, ref int verifyMode, ref int workCode)
        {
            return Failed;
        }

        /// <summary>Next record of the buffered log (SSR firmware); non-zero when none is left.</summary>
        public int SSR_GetGeneralLog(ref int enrollNumber, ref int year, ref int month, ref int day, ref int hour, ref int minute,
            ref int second, ref int inOutMode, ref int verifyMode, ref int workCode)
        {
            return Failed;
        }

        public int DeleteGeneralLog()
        {
            return Answer();
        }

        int Answer()
        {
            return connected ? 0 : Failed;
        }
    }
}
