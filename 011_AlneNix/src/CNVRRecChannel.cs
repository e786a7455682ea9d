using System;
using System.Collections.Generic;
using System.Drawing;

namespace AlneNix
{
    public delegate void EH_NotifyUpdateRecordTimeRange();
    public delegate void EH_NotifyCheckHDD();
    public delegate void EH_OnvifSetClient(CNVRRecord sender, CRTSPLive555 rtsp);

    /// <summary>
    /// One recording channel (RecNo): gathers a camera's frames, keeps its alarms and schedule,
    /// and hands its frames to CAviWriteMgr. FramePackage is what CAviWriteMgr writes; the rest
    /// is declared for the recording core (CNVRRecord) and is filled in with it.
    /// </summary>
    public class CNVRRecChannel
    {
        public enum enumFrameType
        {
            MasterStrm = 0,
            SlaveStrm = 1,
            RecordStrm = 2,
            Audio = 3
        }

        /// <summary>
        /// One frame as it goes to the AVI file.
        /// </summary>
        public class FramePackage
        {
            public enumFrameType FrameType;
            public bool IsKeyFrame;
            /// <summary>
            /// Seconds since 1970-01-01 UTC.
            /// </summary>
            public int UTCTime;
            public byte[] Data;
        }

        /// <summary>
        /// One frame as it comes from a camera.
        /// </summary>
        public class RecFrame
        {
            public enumFrameType type;
            public bool IFrame;
            public byte[] buf;
            public DateTime Time;
            public TxEnum.RecAudioCodec AudioCodec;
            public TxEnum.RecVideoCodec VideoCodec;
            public byte RecFPS;
            public byte IpInterval;
            public byte FrameRate;
            public bool Interlace;
            public int Width;
            public int Height;
            public int MotionRefWidth;
            public int MotionRefHeight;
            public bool VideoNeedFilter;
        }

        public struct Alarm
        {
            public bool On;
            public DateTime StartTime;
            public DateTime EndTime;
            public DateTime LastTriggerTime;
            public bool IsWriteToDB;
            public bool Recording;
            public bool ForceDisconnect;
            public bool IsRTSP;
            public List<Rectangle> RectList;
        }

        public struct CFPSInfo
        {
            public float MasterIn;
            public float SlaveIn;
            public float RecIn;
            public float MasterOut;
            public float SlaveOut;
            public float RecOut;
            public long AvgBytes;
        }

        public int RecNo;
        public string MAC;
        public string CameraName = "";
        public TxEnum.VideoSelectType SelectType = TxEnum.VideoSelectType.Disable;
        public bool IsRecording;
        public bool IsScheduleRecording;
        public bool IsSupportRecStream;
        public Alarm SensorAlarm;
        public Alarm MotionAlarm;
        public Alarm VLossAlarm;
        public List<CConfig.ScheduleSettings> ScheduleList = new List<CConfig.ScheduleSettings>();
        public Dictionary<libIVSDataStruct.IVSTypes, object> ivsAlarm = new Dictionary<libIVSDataStruct.IVSTypes, object>();
        public Dictionary<libIVSDataStruct.IVSTypes, object> motionEnhancedAlarm = new Dictionary<libIVSDataStruct.IVSTypes, object>();
        public CFPSInfo FPSInfo;

        public CNVRRecChannel(string mac, int recNo)
        {
            MAC = mac;
            RecNo = recNo;
        }

        public void AddFrame(RecFrame frame, bool isRTSP)
        {
            throw new NotImplementedException();
        }

        public void ForceWrite()
        {
            throw new NotImplementedException();
        }

        public void UpdateRecFPSInfo()
        {
            throw new NotImplementedException();
        }
    }
}
