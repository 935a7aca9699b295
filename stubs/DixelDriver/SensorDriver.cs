// Stand-in for the X-ray sensor driver (a COM control on Windows, not to be had here). Selvolia
// creates it by its ProgId and uses it through 003's interface; it only records whether it is open
// and on which folder. Members Selvolia does not call throw NotSupportedException.
using System;
using System.Runtime.InteropServices;

namespace DixelDriver
{
    [ProgId("DorleBex.Dixeld")]
    public class SensorDriver : DorleBex._DDixeld
    {
        public static bool IsOpen;
        public static string WorkDir;

        public int OpenDriver(int options, string workDir)
        {
            IsOpen = true;
            WorkDir = workDir;
            Console.WriteLine("Sensor driver stand-in: opened on " + workDir);
            return 0;
        }

        public int CloseDriver()
        {
            IsOpen = false;
            Console.WriteLine("Sensor driver stand-in: closed");
            return 0;
        }

        public int GetDriverVersion() { throw new NotSupportedException(); }
        public int StoreImage(string szImageStore) { throw new NotSupportedException(); }
        public int GetImageSize() { throw new NotSupportedException(); }
        public int GetPixelSize() { throw new NotSupportedException(); }
        public int GetPixelDepth() { throw new NotSupportedException(); }
        public int StoreImage16(string szImageStore) { throw new NotSupportedException(); }
        public int GetPixelDepth16() { throw new NotSupportedException(); }
        public int DiscardImage() { throw new NotSupportedException(); }
        public int SetOptions(int options) { throw new NotSupportedException(); }
        public int ResetOptions(int options) { throw new NotSupportedException(); }
        public void DixelDialog() { throw new NotSupportedException(); }
        public int RestrictHostName(string hostName) { throw new NotSupportedException(); }
        public void GetDixelStatus() { throw new NotSupportedException(); }
        public void SetDixelStatus(int lStatus) { throw new NotSupportedException(); }
        public int Dormant(bool bOn) { throw new NotSupportedException(); }
        public string SetParameter(string szParameter) { throw new NotSupportedException(); }
        public int StoreImage2(string szImageStore, string szFileFormat) { throw new NotSupportedException(); }
    }
}
