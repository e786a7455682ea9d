// Stand-in for the network camera that CNVRRecord connects to (a device, not to be had here) and
// its client library: one camera in this process, set up by Camera.Device. It answers only at
// Device.Host/Device.Port (this machine) with Device.Uid/Device.Pwd; any other address gets the
// disconnect of a failed connection, and changing the address later drops connected clients the
// same way. After login it reports its name and recording setting per channel, then sends H.264
// frames (a key frame every IPInterval) at FrameRate on the streams PD_VideoSelect chose, and one
// ADPCM block a second while audio is on. Device.Alarm raises an alarm (sensor, motion, video loss)
// on every connected client, as the camera's own input would; Device.IVSAlarm and
// Device.MotionEnhancedAlarm raise the analytics' alarms from their descriptor bytes the same way.
using System;
using System.Collections.Generic;
using System.Threading;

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

    public class Camera : IDisposable
    {
        /// <summary>
        /// The stand-in device's settings.
        /// </summary>
        public class DeviceSettings
        {
            public string Host = "127.0.0.1";
            public int Port = 34000;
            public string Uid = "admin";
            public string Pwd = "1234";
            public string Name = "Camera";
            public string FirmwareVer = "4.30";
            public int FrameRate = 25;
            public byte RecFPS = 25;
            public int IPInterval = 25;
            public int Width = 1920;
            public int Height = 1080;
            public bool RecordingStream;

            /// <summary>
            /// The camera's input reports an alarm to every connected client.
            /// </summary>
            public void Alarm(TxStruct.AlarmInfo info)
            {
                foreach (Camera camera in Clients())
                {
                    if (camera.OnCameraAlarm != null)
                        camera.OnCameraAlarm(camera, info);
                }
            }

            /// <summary>
            /// The camera's analytics report an IVS alarm (a CIVSAlarm descriptor) to every connected client.
            /// </summary>
            public void IVSAlarm(byte[] descriptor)
            {
                foreach (Camera camera in Clients())
                {
                    if (camera.OnIVSAlarm != null)
                        camera.OnIVSAlarm(camera, new libIVSDataStruct.CIVSAlarm(descriptor, 0));
                }
            }

            /// <summary>
            /// The camera's analytics report a motion-enhanced alarm (a CMotionEnhancedAlarm descriptor) to every connected client.
            /// </summary>
            public void MotionEnhancedAlarm(byte[] descriptor)
            {
                foreach (Camera camera in Clients())
                {
                    if (camera.OnMotionEnhancedAlarm != null)
                        camera.OnMotionEnhancedAlarm(camera, new libIVSDataStruct.CMotionEnhancedAlarm(descriptor, 0));
                }
            }
        }

        public static DeviceSettings Device = new DeviceSettings();
        private static List<Camera> _clients = new List<Camera>();

        private static Camera[] Clients()
        {
            lock (_clients)
            {
                return _clients.ToArray();
            }
        }

        // 1920x1080 baseline SPS and PPS, then an IDR or a P slice.
        private static readonly byte[] SPS_PPS = { 0, 0, 0, 1, 0x67, 0x42, 0xC0, 0x28, 0xDA, 0x01, 0xE0, 0x08, 0x9F, 0x95, 0, 0, 0, 1, 0x68, 0xCE, 0x3C, 0x80 };
        private static readonly byte[] IDR = { 0, 0, 0, 1, 0x65, 0x88, 0x84, 0x21 };
        private static readonly byte[] P = { 0, 0, 0, 1, 0x41, 0x9A, 0x02, 0x13 };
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
            /// <summary>
            /// The streams of each channel that the camera sends: _0 big, _1 small, _2 recording.
            /// </summary>
            public readonly Dictionary<TxEnum.StreamIDs, bool> Selected = new Dictionary<TxEnum.StreamIDs, bool>();
            public bool AudioOn;

            public void PD_VideoSelect(TxEnum.StreamIDs StrmID, TxEnum.VideoSelectType SelectType)
            {
                // Stream_BSR and the like name their streams: B big, S small, R recording.
                string n = SelectType.ToString().Replace("Stream_", "").Replace("Big", "B").Replace("Small", "S").Replace("Rec", "R");
                TxEnum.StreamIDs[] ids = TxEnum.__StreamIDs[TxEnum.__ChIDs[StrmID]];
                lock (Selected)
                {
                    Selected[ids[0]] = n.Contains("B");
                    Selected[ids[1]] = n.Contains("S");
                    Selected[ids[2]] = n.Contains("R");
                }
            }
            public void PD_SetAudioOn(bool On)
            {
                AudioOn = On;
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

        private Thread _thread;
        private volatile bool _closing;

        /// <summary>
        /// One channel with its three streams; the channel's MAC is the camera's.
        /// </summary>
        public Camera(string mac, CTxUDPDefine.TypeIDs TypeID)
        {
            this.mac = mac;
            this.TypeID = TypeID;
            Channel chan = new Channel();
            chan.MAC = mac;
            foreach (TxEnum.StreamIDs id in TxEnum.__StreamIDs[0])
            {
                chan.Streams.Add(id, new Channel.Stream { StreamID = id });
            }
            Channels = new Channel[] { chan };
        }

        public bool IsSupport(TxEnum.PDSupports support)
        {
            return support == TxEnum.PDSupports.RecordingStream && Device.RecordingStream;
        }

        public void Connect(string ip, int port, string uid, string pwd)
        {
            RemoteIP = ip;
            _closing = false;
            _thread = new Thread(() => Run(ip, port, uid, pwd));
            _thread.IsBackground = true;
            _thread.Start();
        }

        public void ConnectSSL(string ip, int port, string uid, string pwd)
        {
            Connect(ip, port, uid, pwd);
        }

        private bool Served(string ip, int port)
        {
            return ip == Device.Host && port == Device.Port;
        }

        private void Run(string ip, int port, string uid, string pwd)
        {
            DeviceSettings dev = Device;
            if (!Served(ip, port))
            {
                if (OnDisconnected != null) OnDisconnected(this, false);
                return;
            }
            bool ok = uid == dev.Uid && pwd == dev.Pwd;
            if (ok)
            {
                FirmwareVer = dev.FirmwareVer;
                foreach (Channel.Stream st in Channels[0].Streams.Values)
                {
                    st.RecFPS = dev.RecFPS;
                    st.IPInterval = dev.IPInterval;
                    st.FrameRate = dev.FrameRate;
                    st.Width = st.MotionRefWidth = dev.Width;
                    st.Height = st.MotionRefHeight = dev.Height;
                    st.RecResolution = Channel.Stream.enumRecResolution.D1;
                }
                lock (_clients) _clients.Add(this);
            }
            if (OnCameraLoginResponse != null) OnCameraLoginResponse(this, ok);
            if (!ok) return;
            for (int ch = 0; ch < Channels.Length; ch++)
            {
                if (OnResponseCameraName != null) OnResponseCameraName(this, ch, dev.Name);
                if (OnCameraRecordSetting != null) OnCameraRecordSetting(this, TxEnum.__StreamIDs[ch][0], dev.RecFPS, (byte)Channel.Stream.enumRecResolution.D1);
            }
            for (int n = 0; !_closing; n++)
            {
                if (!Served(ip, port))
                {
                    lock (_clients) _clients.Remove(this);
                    if (OnDisconnected != null) OnDisconnected(this, false);
                    return;
                }
                bool key = n % Math.Max(1, dev.IPInterval) == 0;
                byte[] frame = new byte[(key ? SPS_PPS.Length : 0) + IDR.Length];
                if (key) SPS_PPS.CopyTo(frame, 0);
                (key ? IDR : P).CopyTo(frame, frame.Length - IDR.Length);
                for (int ch = 0; ch < Channels.Length; ch++)
                {
                    foreach (TxEnum.StreamIDs id in TxEnum.__StreamIDs[ch])
                    {
                        bool on;
                        lock (Cmd.Selected) Cmd.Selected.TryGetValue(id, out on);
                        if (on && OnVideoFrameCompleted != null) OnVideoFrameCompleted(this, id, frame, key);
                    }
                }
                if (Cmd.AudioOn && n % Math.Max(1, dev.FrameRate) == 0 && OnAudioFrameCompleted != null)
                    OnAudioFrameCompleted(this, new byte[2003]);
                Thread.Sleep(1000 / Math.Max(1, dev.FrameRate));
            }
        }

        public void Dispose()
        {
            _closing = true;
            lock (_clients) _clients.Remove(this);
            if (_thread != null && _thread != Thread.CurrentThread) _thread.Join(3000);
        }
    }
}
