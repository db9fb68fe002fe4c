/*
 * Restarts the application: a hidden cmd.exe pings localhost twice, which takes about one second,
 * then relaunches the executable while the current instance exits.
 */
using System.Diagnostics;
using System.Windows.Forms;

namespace ClassLibC
{
    public static class WformsStaticLibs
    {
        public static void RestartApp()
        {
            var info = new ProcessStartInfo();
            info.Arguments = "/C ping 127.0.0.1 -n 2 && \"" + Application.ExecutablePath + "\"";
            info.WindowStyle = ProcessWindowStyle.Hidden;
            info.CreateNoWindow = true;
            info.FileName = "cmd.exe";
            Process.Start(info);
            Application.Exit();

        }
    }
}
