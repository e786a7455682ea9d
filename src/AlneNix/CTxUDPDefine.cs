namespace AlneNix
{
    /// <summary>
    /// Device types and command codes of the discovery protocol (UDP port 6750).
    /// </summary>
    public class CTxUDPDefine
    {
        public enum TypeIDs : ushort
        {
            VideoServer = 1,
            MultiPD = 2,
            RTSPProxy = 3,
            RTSP = 4,
            NVR = 5
        }

        /// <summary>
        /// Every packet starts with: command (2 bytes), TypeID (2), IPv4 address (4), port (2),
        /// MAC (6), big-endian; the command's own fields follow.
        /// </summary>
        public enum Cmds : ushort
        {
            QueryDevice = 1,
            ResponseAlive = 2,
            ResponseAliveEx = 3,
            QueryIPLock = 4,
            QueryNameMappingNoFwVer = 5,
            ResponseMappingNoFwVer = 6,
            QueryNumberOfDevicesConnected = 7,
            ResponseNumberOfDevicesConnected = 8,
            Reboot = 9,
            Reset = 10,
            Demo = 11,
            EMU_TIMS_Response = 12
        }
    }
}
