using System;
using System.Collections.Generic;

namespace AlneNix
{
    public delegate void EH_Camera_RecordSetting(Camera camera, TxEnum.StreamIDs StrmID, byte FPS, byte Resolution);
    public delegate void EH_Camera_Disconnected(Camera camera, bool UserClose);
    public delegate void EH_Camera_VideoFrameCompleted(Camera camera, TxEnum.StreamIDs StrmID, byte[] buf, bool IFrame);
    public delegate void EH_Camera_AudioFrameCompleted(Camera camera, byte[] buf);
    public delegate void EH_Camera_Alarm(Camera camera, TxStruct.AlarmInfo info);
    public delegate void EH_Camera_ResponseCameraName(Camera camera, int ch, string name);
    public delegate void EH_Camera_LoginResponse(Camera camera, bool LoginOK);
    public delegate void EH_Camera_ResponseMACAddress(Camera camera, string mac, byte type);
    public delegate void EH_Camera_IVSAlarm(Camera camera, libIVSDataStruct.CIVSAlarm alarm);
    public delegate void EH_Camera_MotionEnhancedAlarm(Camera camera, libIVSDataStruct.CMotionEnhancedAlarm alarm);

    /// <summary>
    /// Stand-in for the client of a network camera (a device): the members CNVRRecord uses,
    /// declared here and filled in with the recording core.
    /// </summary>
    public class Camera : IDisposable
    {
        public class Channel
        {
            public class Stream
            {
                public enum enumRecResolution
                {
                    CIF = 0,
                    D1 = 1
                }
                public TxEnum.StreamIDs StreamID;
                public byte RecFPS;
                public int IPInterval;
                public int FrameRate;
                public bool Interlace;
                public int Width;
                public int Height;
                public int MotionRefWidth;
                public int MotionRefHeight;
                public enumRecResolution RecResolution;
            }
            public class CCMSSettings
            {
                public int MappingNo;
            }
            public int RecNo;
            public string MAC;
            public Dictionary<TxEnum.StreamIDs, Stream> Streams = new Dictionary<TxEnum.StreamIDs, Stream>();
            public CCMSSettings CMSSettings = new CCMSSettings();
        }

        public class CCmd
        {
            public void PD_VideoSelect(TxEnum.StreamIDs StrmID, TxEnum.VideoSelectType SelectType)
            {
                throw new NotImplementedException();
            }
            public void PD_SetAudioOn(bool On)
            {
                throw new NotImplementedException();
            }
        }

        public event EH_Camera_RecordSetting OnCameraRecordSetting;
        public event EH_Camera_Disconnected OnDisconnected;
        public event EH_Camera_VideoFrameCompleted OnVideoFrameCompleted;
        public event EH_Camera_AudioFrameCompleted OnAudioFrameCompleted;
        public event EH_Camera_Alarm OnCameraAlarm;
        public event EH_Camera_ResponseCameraName OnResponseCameraName;
        public event EH_Camera_LoginResponse OnCameraLoginResponse;
        public event EH_Camera_ResponseMACAddress OnResponseMACAddress;
        public event EH_Camera_IVSAlarm OnIVSAlarm;
        public event EH_Camera_MotionEnhancedAlarm OnMotionEnhancedAlarm;

        public string mac;
        public CTxUDPDefine.TypeIDs TypeID;
        public string RemoteIP = "";
        public string FirmwareVer = "";
        public bool VideoNeedFilter;
        public Channel[] Channels = new Channel[0];
        public CCmd Cmd = new CCmd();

        public Camera(string mac, CTxUDPDefine.TypeIDs TypeID)
        {
            this.mac = mac;
            this.TypeID = TypeID;
        }

        public bool IsSupport(TxEnum.PDSupports support)
        {
            throw new NotImplementedException();
        }

        public void Connect(string ip, int port, string uid, string pwd)
        {
            throw new NotImplementedException();
        }

        public void ConnectSSL(string ip, int port, string uid, string pwd)
        {
            throw new NotImplementedException();
        }

        public void Dispose()
        {
        }
    }
}
