// Stand-in for the MAC address helper (CIGetMAC.GetMacClass). It reports this machine's network adapter
// addresses, read from System.Net.NetworkInformation, as "00:1A:2B:3C:4D:5E" joined by commas. Another
// machine's adapters can't be read here, so a remote query answers with an "error" text, as a failed
// connection does.
using System;
using System.Collections.Generic;
using System.Net.NetworkInformation;

namespace CIGetMAC
{
    public class GetMacClass
    {
        public string GetMACAddress(string ServerName, string SiteKey, bool Remote)
        {
            if (Remote && !string.Equals(ServerName, Environment.MachineName, StringComparison.OrdinalIgnoreCase))
                return "error: cannot read the network adapters of " + ServerName;
            var addresses = new List<string>();
            try
            {
                foreach (NetworkInterface nic in NetworkInterface.GetAllNetworkInterfaces())
                {
                    if (nic.NetworkInterfaceType == NetworkInterfaceType.Loopback) continue;
                    byte[] mac = nic.GetPhysicalAddress().GetAddressBytes();
                    if (mac.Length != 6 || Array.TrueForAll(mac, b => b == 0)) continue;
                    string text = BitConverter.ToString(mac).Replace('-', ':');
                    if (!addresses.Contains(text)) addresses.Add(text);
                }
            }
            catch (NetworkInformationException ex)
            {
                return "error: " + ex.Message;
            }
            return string.Join(",", addresses);
        }
    }
}
