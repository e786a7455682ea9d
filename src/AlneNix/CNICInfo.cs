using System.Collections.Generic;
using System.Net;
using System.Net.NetworkInformation;
using System.Net.Sockets;

namespace AlneNix
{
    /// <summary>
    /// A network interface and the endpoint (its IPv4 address, port 6750) the discovery socket
    /// binds on it.
    /// </summary>
    public class CNICInfo
    {
        public const int PORT = 6750;
        public NetworkInterface ni;
        public IPEndPoint bindEP;

        /// <summary>
        /// The interfaces named name that are not down and have an IPv4 address; with an empty
        /// name, all such interfaces but loopback.
        /// </summary>
        public static List<CNICInfo> GetNICInfo(string name)
        {
            List<CNICInfo> list = new List<CNICInfo>();
            foreach (NetworkInterface ni in NetworkInterface.GetAllNetworkInterfaces())
            {
                if (string.IsNullOrEmpty(name) ? ni.NetworkInterfaceType == NetworkInterfaceType.Loopback : ni.Name != name)
                {
                    continue;
                }
                if (ni.OperationalStatus == OperationalStatus.Down)
                {
                    continue;
                }
                foreach (UnicastIPAddressInformation ua in ni.GetIPProperties().UnicastAddresses)
                {
                    if (ua.Address.AddressFamily == AddressFamily.InterNetwork)
                    {
                        CNICInfo nic = new CNICInfo();
                        nic.ni = ni;
                        nic.bindEP = new IPEndPoint(ua.Address, PORT);
                        list.Add(nic);
                        break;
                    }
                }
            }
            return list;
        }
    }
}
