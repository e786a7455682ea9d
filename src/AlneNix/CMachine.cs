using System;
using System.Net.NetworkInformation;
using System.Net.Sockets;

namespace AlneNix
{
    public class CMachine
    {
        /// <summary>
        /// The IPv4 settings of the interface named name; "0.0.0.0" where it has no address or
        /// gateway.
        /// </summary>
        public static TxStruct.NICInfo GetNICInfo(string name)
        {
            TxStruct.NICInfo info = new TxStruct.NICInfo();
            info.Name = name;
            info.IP = "0.0.0.0";
            info.Gateway = "0.0.0.0";
            foreach (NetworkInterface ni in NetworkInterface.GetAllNetworkInterfaces())
            {
                if (ni.Name != name)
                {
                    continue;
                }
                IPInterfaceProperties props = ni.GetIPProperties();
                foreach (UnicastIPAddressInformation ua in props.UnicastAddresses)
                {
                    if (ua.Address.AddressFamily == AddressFamily.InterNetwork)
                    {
                        info.IP = ua.Address.ToString();
                        break;
                    }
                }
                foreach (GatewayIPAddressInformation gw in props.GatewayAddresses)
                {
                    if (gw.Address.AddressFamily == AddressFamily.InterNetwork)
                    {
                        info.Gateway = gw.Address.ToString();
                        break;
                    }
                }
                try
                {
                    info.DHCPEnabled = props.GetIPv4Properties().IsDhcpEnabled;
                }
                catch (Exception)
                {
                }
                break;
            }
            return info;
        }
    }
}
