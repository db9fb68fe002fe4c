// Stand-in for the outside Wi-Fi library SimpleWifi (not served here; it drives the Windows
// WLAN API). The access points come from the environment variable DRADETOR_WIFI_APS:
// "Name:signal:password;Name:signal:password;..." (signal 0-100, empty password = open
// network). Unset: no Wi-Fi adapter (NoWifiAvailable); set but empty: an adapter, no networks.
using System;
using System.Collections.Generic;
using System.Linq;

namespace SimpleWifi
{
    public class Wifi
    {
        public const string AccessPointsVariable = "DRADETOR_WIFI_APS";

        private readonly object _lock = new object();
        private readonly Dictionary<string, string> _profiles = new Dictionary<string, string>();
        private string _connectedName;

        public event EventHandler<WifiStatusEventArgs> ConnectionStatusChanged;

        public bool NoWifiAvailable
        {
            get { return Environment.GetEnvironmentVariable(AccessPointsVariable) == null; }
        }

        /// <summary>Scans: one AccessPoint per network named in the environment variable.</summary>
        public List<AccessPoint> GetAccessPoints()
        {
            var result = new List<AccessPoint>();
            string setting = Environment.GetEnvironmentVariable(AccessPointsVariable);
            if (setting == null) return result;
            foreach (string entry in setting.Split(';'))
            {
                string[] parts = entry.Split(new[] { ':' }, 3);
                string name = parts[0].Trim();
                if (name.Length == 0 || result.Any(ap => ap.Name == name)) continue;
                uint signal = 0;
                if (parts.Length > 1) uint.TryParse(parts[1].Trim(), out signal);
                result.Add(new AccessPoint(this, name, Math.Min(signal, 100u), parts.Length > 2 ? parts[2] : string.Empty));
            }
            return result;
        }

        public void Disconnect()
        {
            bool changed;
            lock (_lock)
            {
                changed = _connectedName != null;
                _connectedName = null;
            }
            if (changed) OnStatusChanged();
        }

        internal bool IsConnectedTo(string name)
        {
            lock (_lock) return _connectedName == name;
        }

        internal bool HasProfile(string name)
        {
            lock (_lock) return _profiles.ContainsKey(name);
        }

        /// <summary>
        /// Connects with the request's password, saving it as the network's profile; or, where
        /// overwriteProfile is false and a profile exists, with the saved password.
        /// </summary>
        internal bool Connect(AccessPoint ap, string password, bool overwriteProfile)
        {
            lock (_lock)
            {
                string saved;
                if (!overwriteProfile && _profiles.TryGetValue(ap.Name, out saved)) password = saved;
                if (ap.Password.Length > 0 && (password ?? string.Empty) != ap.Password) return false;
                _profiles[ap.Name] = password ?? string.Empty;
                _connectedName = ap.Name;
            }
            OnStatusChanged();
            return true;
        }

        private void OnStatusChanged()
        {
            var handler = ConnectionStatusChanged;
            if (handler != null) handler(this, new WifiStatusEventArgs());
        }
    }

    public class AccessPoint
    {
        private readonly Wifi _wifi;

        internal AccessPoint(Wifi wifi, string name, uint signalStrength, string password)
        {
            _wifi = wifi;
            Name = name;
            SignalStrength = signalStrength;
            Password = password;
        }

        internal string Password { get; }

        public string Name { get; }

        /// <summary>0-100 (percent).</summary>
        public uint SignalStrength { get; }

        public bool IsConnected
        {
            get { return _wifi.IsConnectedTo(Name); }
        }

        public bool HasProfile
        {
            get { return _wifi.HasProfile(Name); }
        }

        public bool Connect(AuthRequest request, bool overwriteProfile = false)
        {
            return _wifi.Connect(this, request.Password, overwriteProfile);
        }
    }

    public class AuthRequest
    {
        private readonly AccessPoint _accessPoint;

        public AuthRequest(AccessPoint ap)
        {
            _accessPoint = ap;
        }

        public bool IsPasswordRequired
        {
            get { return _accessPoint.Password.Length > 0; }
        }

        public string Password { get; set; }
    }

    /// <summary>Raised with ConnectionStatusChanged after a connect or disconnect.</summary>
    public class WifiStatusEventArgs : EventArgs
    {
    }
}
