// Stand-in for the Windows Firewall COM type library NetFwTypeLib (not served here): the
// interfaces and enums WebServer.AddFirewallRule uses, and plain in-memory classes under the
// ProgIds it asks for. The program creates them through Type.GetTypeFromProgID, which finds
// no COM class off Windows, so that call fails inside the program's own Try.
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace NetFwTypeLib
{
    public enum NET_FW_ACTION_
    {
        NET_FW_ACTION_ALLOW
    }

    public enum NET_FW_RULE_DIRECTION_
    {
        NET_FW_RULE_DIR_IN
    }

    public interface INetFwRule
    {
        string Name { get; set; }
        string Description { get; set; }
        int Protocol { get; set; }
        string LocalPorts { get; set; }
        NET_FW_RULE_DIRECTION_ Direction { get; set; }
        string InterfaceTypes { get; set; }
        bool Enabled { get; set; }
        NET_FW_ACTION_ Action { get; set; }
    }

    public interface INetFwRules
    {
        void Add(INetFwRule rule);
    }

    public interface INetFwPolicy2
    {
        INetFwRules Rules { get; }
    }

    [ProgId("HNetCfg.FWRule")]
    public class NetFwRule : INetFwRule
    {
        public string Name { get; set; }
        public string Description { get; set; }
        public int Protocol { get; set; }
        public string LocalPorts { get; set; }
        public NET_FW_RULE_DIRECTION_ Direction { get; set; }
        public string InterfaceTypes { get; set; }
        public bool Enabled { get; set; }
        public NET_FW_ACTION_ Action { get; set; }
    }

    /// <summary>Holds the rules added in this process; opens no port.</summary>
    [ProgId("HNetCfg.FWPolicy2")]
    public class NetFwPolicy2 : INetFwPolicy2
    {
        private static readonly NetFwRules SharedRules = new NetFwRules();

        public INetFwRules Rules
        {
            get { return SharedRules; }
        }

        private sealed class NetFwRules : INetFwRules
        {
            private readonly List<INetFwRule> _rules = new List<INetFwRule>();

            public void Add(INetFwRule rule)
            {
                lock (_rules) _rules.Add(rule);
            }
        }
    }
}
