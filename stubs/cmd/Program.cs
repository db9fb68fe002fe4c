// Stand-in for Windows' cmd.exe (not to be had here), for ClassLibC.WformsStaticLibs.RestartApp:
// runs "/C part && part ...": "ping <host> -n N" waits N seconds (nothing is pinged); any other
// part starts the named program (a .exe under Mono through mono) and does not wait for it.
// Under Mono the shell script cmd.exe beside this project starts it.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Threading;

namespace CmdStandIn
{
    internal static class Program
    {
        private static int Main(string[] args)
        {
            if (args.Length == 0 || !args[0].Equals("/C", StringComparison.OrdinalIgnoreCase)) return 0;
            var part = new List<string>();
            foreach (string arg in args.Skip(1).Concat(new[] { "&&" }))
            {
                if (arg != "&&")
                {
                    part.Add(arg);
                    continue;
                }
                if (part.Count > 0 && Run(part) != 0) return 1;
                part.Clear();
            }
            return 0;
        }

        private static int Run(List<string> part)
        {
            if (part[0].Equals("ping", StringComparison.OrdinalIgnoreCase))
            {
                int n = part.IndexOf("-n"), count;
                if (n < 0 || n + 1 >= part.Count || !int.TryParse(part[n + 1], out count)) count = 4;
                Thread.Sleep(TimeSpan.FromSeconds(Math.Max(0, Math.Min(count, 60))));
                return 0;
            }
            string arguments = string.Join(" ", part.Skip(1).Select(Quote));
            var info = new ProcessStartInfo(part[0], arguments) { UseShellExecute = false };
            if (Type.GetType("Mono.Runtime") != null && part[0].EndsWith(".exe", StringComparison.OrdinalIgnoreCase))
            {
                info = new ProcessStartInfo("mono", (Quote(part[0]) + " " + arguments).Trim()) { UseShellExecute = false };
            }
            try
            {
                Process.Start(info);
                return 0;
            }
            catch (Exception e)
            {
                Console.Error.WriteLine(e.Message);
                return 1;
            }
        }

        private static string Quote(string arg)
        {
            return arg.Contains(" ") ? "\"" + arg + "\"" : arg;
        }
    }
}
