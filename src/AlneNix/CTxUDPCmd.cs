using System.Net;
using libTools;

namespace AlneNix
{
    /// <summary>
    /// Builds the discovery protocol's packets (see CTxUDPDefine.Cmds).
    /// </summary>
    public class CTxUDPCmd
    {
        private static BEMemoryStream Header(CTxUDPDefine.Cmds cmd, CTxUDPDefine.TypeIDs typeID, IPEndPoint ep, byte[] mac)
        {
            BEMemoryStream ms = new BEMemoryStream();
            ms.WriteUInt16((ushort)cmd);
            ms.WriteUInt16((ushort)typeID);
            ms.WriteBytes(ep == null ? new byte[4] : ep.Address.GetAddressBytes());
            ms.WriteUInt16(ep == null ? (ushort)0 : (ushort)ep.Port);
            byte[] mac6 = new byte[6];
            if (mac != null)
            {
                System.Array.Copy(mac, mac6, System.Math.Min(6, mac.Length));
            }
            ms.WriteBytes(mac6);
            return ms;
        }

        public static byte[] QueryDevice(CTxUDPDefine.TypeIDs typeID, IPEndPoint ep, byte[] mac)
        {
            return Header(CTxUDPDefine.Cmds.QueryDevice, typeID, ep, mac).ToArray();
        }

        public static byte[] ResponseAlive(CTxUDPDefine.TypeIDs typeID, IPEndPoint epTCPServer, byte[] mac)
        {
            return Header(CTxUDPDefine.Cmds.ResponseAlive, typeID, epTCPServer, mac).ToArray();
        }

        public static byte[] ResponseAliveEx(CTxUDPDefine.TypeIDs typeID, IPEndPoint epTCPServer, byte[] mac, IPAddress ip, IPAddress gateway, byte DHCP, bool DNSUsed)
        {
            BEMemoryStream ms = Header(CTxUDPDefine.Cmds.ResponseAliveEx, typeID, epTCPServer, mac);
            ms.WriteBytes(ip.GetAddressBytes());
            ms.WriteBytes(gateway.GetAddressBytes());
            ms.WriteBytes(DHCP);
            ms.WriteBoolean(DNSUsed);
            return ms.ToArray();
        }

        public static byte[] QueryIPLock(byte[] mac, byte Lock)
        {
            BEMemoryStream ms = Header(CTxUDPDefine.Cmds.QueryIPLock, 0, null, mac);
            ms.WriteBytes(Lock);
            return ms.ToArray();
        }

        public static byte[] QueryNameMappingNoFwVer(byte[] mac)
        {
            return Header(CTxUDPDefine.Cmds.QueryNameMappingNoFwVer, 0, null, mac).ToArray();
        }

        public static byte[] ResponseMappingNoFwVer(byte[] mac, string DeviceName, string FwVer)
        {
            BEMemoryStream ms = Header(CTxUDPDefine.Cmds.ResponseMappingNoFwVer, 0, null, mac);
            ms.WriteStringWithLength(DeviceName);
            ms.WriteStringWithLength(FwVer);
            return ms.ToArray();
        }

        public static byte[] ResponseNumberOfDevicesConnected(byte[] mac, byte numConnected, byte numConnectedAndSendImage)
        {
            BEMemoryStream ms = Header(CTxUDPDefine.Cmds.ResponseNumberOfDevicesConnected, 0, null, mac);
            ms.WriteBytes(numConnected, numConnectedAndSendImage);
            return ms.ToArray();
        }
    }
}
