using System;
using System.Net;
using libTools;

namespace AlneNix
{
    /// <summary>
    /// Reads the common header of a discovery packet (see CTxUDPDefine.Cmds).
    /// </summary>
    public class CTxUDPParser
    {
        public enum UDPResponses
        {
            Demo,
            QueryDevice,
            QueryNumberOfDevicesConnected,
            Reboot,
            Reset,
            DeviceResponse,
            EMU_TIMS_Response,
            NameMappingNoFwVerResponse,
            QueryNameMappingNoFwVer
        }

        public class ResponseInfo
        {
            public UDPResponses ResponseCMD;
            public CTxUDPDefine.TypeIDs TypeID;
            public string ip;
            public int port;
            /// <summary>
            /// 12 hex digits, e.g. "001122AABBCC".
            /// </summary>
            public string mac;
        }

        /// <summary>
        /// Null for a packet that is too short or whose command is not one a device sends here.
        /// </summary>
        public static ResponseInfo Parse(byte[] buf, int length)
        {
            if (length < 16)
            {
                return null;
            }
            BEMemoryStream ms = new BEMemoryStream(buf, 0, length);
            ResponseInfo info = new ResponseInfo();
            switch ((CTxUDPDefine.Cmds)ms.ReadUInt16())
            {
                case CTxUDPDefine.Cmds.QueryDevice: info.ResponseCMD = UDPResponses.QueryDevice; break;
                case CTxUDPDefine.Cmds.ResponseAlive:
                case CTxUDPDefine.Cmds.ResponseAliveEx: info.ResponseCMD = UDPResponses.DeviceResponse; break;
                case CTxUDPDefine.Cmds.QueryNameMappingNoFwVer: info.ResponseCMD = UDPResponses.QueryNameMappingNoFwVer; break;
                case CTxUDPDefine.Cmds.ResponseMappingNoFwVer: info.ResponseCMD = UDPResponses.NameMappingNoFwVerResponse; break;
                case CTxUDPDefine.Cmds.QueryNumberOfDevicesConnected: info.ResponseCMD = UDPResponses.QueryNumberOfDevicesConnected; break;
                case CTxUDPDefine.Cmds.Reboot: info.ResponseCMD = UDPResponses.Reboot; break;
                case CTxUDPDefine.Cmds.Reset: info.ResponseCMD = UDPResponses.Reset; break;
                case CTxUDPDefine.Cmds.Demo: info.ResponseCMD = UDPResponses.Demo; break;
                case CTxUDPDefine.Cmds.EMU_TIMS_Response: info.ResponseCMD = UDPResponses.EMU_TIMS_Response; break;
                default: return null;
            }
            info.TypeID = (CTxUDPDefine.TypeIDs)ms.ReadUInt16();
            byte[] ip = new byte[4];
            ms.Read(ip, 0, 4);
            info.ip = new IPAddress(ip).ToString();
            info.port = ms.ReadUInt16();
            byte[] mac = new byte[6];
            ms.Read(mac, 0, 6);
            info.mac = BitConverter.ToString(mac).Replace("-", "");
            return info;
        }
    }
}
