/*
 * Helpers that check for or end running processes by name. One does a substring match over every
 * process, one checks for an exact-name match, and one kills every exact match. Nothing is cached,
 * so each call reads the current process list.
 */
using System;
using System.Linq;
using System.Diagnostics;
using System.Windows.Forms;

namespace ClassLibC
{
    public static class StaticFuncs
    {
        public static bool GetMyCurrentProcess(string processContainsName)
        {
            
            bool isOpened = false;

            // Null or empty input returns false without scanning any process.
            if(!string.IsNullOrEmpty( processContainsName ))
            {
                Process[] list = Process.GetProcesses();
                foreach ( Process proc in list )
                {
                    string procName = proc.ProcessName.Trim();

                    // Contains is ordinal and case-sensitive, so "note" matches "notepad" but
                    // "Note" does not.
                    if (procName.Contains( processContainsName ) )
                    {
                        isOpened = true;
                        break;
                    }
                }
            }
            return isOpened;
        }

        public static bool GetMyProcessesByName(string pocessName)
        {
            bool bResult = false;

            Process[] procList = Process.GetProcessesByName(pocessName);
            // The loop body runs at most once, so the result is true exactly when the array is
            // non-empty.
            foreach ( Process proc in procList )
            {
                bResult = true;
                break;
            }

            return bResult;
        }

        public static bool KillMyProcessesByName( string pocessName )
        {
            bool bResult = true;
            try
            {
                Process[] processes = Process.GetProcessesByName(pocessName);
                foreach (Process p in processes)
                {
                    // If one Kill throws, the loop stops, later processes are left running, and
                    // false is returned.
                    p.Kill();
                }
            }
            catch
            {
                bResult = false;
            }

            return bResult;
        }

    }
}
