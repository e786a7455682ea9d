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
    /// and hands its frames to CAviWriteMgr. While the schedule or an alarm records, the frames of
    /// the selected stream and the audio are kept, and handed on as one package when
    /// Basic.ThresholdWriteSize KB or Basic.MaxBufferSec seconds have gathered, or when recording
    /// stops.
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

        private object _lock = new object();
        private Queue<FramePackage> _frames = new Queue<FramePackage>();
        private long _bytes;
        private DateTime _firstTime;
        private int[] _in = new int[4];
        private int[] _out = new int[4];
        private long _outBytes;
        private DateTime _fpsTime = DateTime.UtcNow;

        public CNVRRecChannel(string mac, int recNo)
        {
            MAC = mac;
            RecNo = recNo;
        }

        /// <summary>
        /// The stream that is recorded: the recording stream where one is selected, but the big
        /// stream while an alarm records with it selected too (AlarmFullSpeed).
        /// </summary>
        private enumFrameType RecordType()
        {
            switch (SelectType)
            {
                case TxEnum.VideoSelectType.Stream_Small:
                    return enumFrameType.SlaveStrm;
                case TxEnum.VideoSelectType.Stream_Rec:
                case TxEnum.VideoSelectType.Stream_SR:
                    return enumFrameType.RecordStrm;
                case TxEnum.VideoSelectType.Stream_BR:
                case TxEnum.VideoSelectType.Stream_BSR:
                    return SensorAlarm.Recording || MotionAlarm.Recording ? enumFrameType.MasterStrm : enumFrameType.RecordStrm;
                default:
                    return enumFrameType.MasterStrm;
            }
        }

        public void AddFrame(RecFrame frame, bool isRTSP)
        {
            lock (_lock)
            {
                _in[(int)frame.type]++;
                if (isRTSP && frame.type != enumFrameType.Audio)
                {
                    // Video from an RTSP camera keeps its video-loss watch (ProcVideoLossAlarm) from
                    // timing out.
                    VLossAlarm.IsRTSP = true;
                    VLossAlarm.StartTime = DateTime.UtcNow;
                }
                IsRecording = IsScheduleRecording || SensorAlarm.Recording || MotionAlarm.Recording;
                if (!IsRecording)
                {
                    ForceWrite();
                    return;
                }
                if (frame.type != enumFrameType.Audio && frame.type != RecordType())
                {
                    return;
                }
                if (_frames.Count == 0)
                {
                    _firstTime = DateTime.UtcNow;
                }
                FramePackage fp = new FramePackage();
                fp.FrameType = frame.type;
                fp.IsKeyFrame = frame.IFrame;
                fp.UTCTime = (int)CNVRTime.DateTimeToTimeStamp(frame.Time.ToUniversalTime());
                fp.Data = frame.buf;
                _frames.Enqueue(fp);
                _bytes += frame.buf.Length;
                _out[(int)frame.type]++;
                _outBytes += frame.buf.Length;
                if (_bytes >= CGlobal.Config.Basic.ThresholdWriteSize * 1024L
                    || (DateTime.UtcNow - _firstTime).TotalSeconds >= CGlobal.Config.Basic.MaxBufferSec)
                {
                    ForceWrite();
                }
            }
        }

        /// <summary>
        /// Hands the gathered frames to CAviWriteMgr now.
        /// </summary>
        public void ForceWrite()
        {
            lock (_lock)
            {
                if (_frames.Count == 0)
                {
                    return;
                }
                CAviWriteMgr.DataPackage dp = new CAviWriteMgr.DataPackage();
                dp.mac = MAC;
                dp.RecNo = RecNo;
                dp.CameraName = CameraName;
                dp.FrameQueue = _frames;
                _frames = new Queue<FramePackage>();
                _bytes = 0;
                CAviWriteMgr.Add(dp);
            }
        }

        /// <summary>
        /// Frames a second in and out (recorded) per stream, and recorded bytes a second, since
        /// the last call.
        /// </summary>
        public void UpdateRecFPSInfo()
        {
            lock (_lock)
            {
                DateTime now = DateTime.UtcNow;
                float sec = (float)(now - _fpsTime).TotalSeconds;
                if (sec <= 0)
                {
                    return;
                }
                FPSInfo.MasterIn = _in[(int)enumFrameType.MasterStrm] / sec;
                FPSInfo.SlaveIn = _in[(int)enumFrameType.SlaveStrm] / sec;
                FPSInfo.RecIn = _in[(int)enumFrameType.RecordStrm] / sec;
                FPSInfo.MasterOut = _out[(int)enumFrameType.MasterStrm] / sec;
                FPSInfo.SlaveOut = _out[(int)enumFrameType.SlaveStrm] / sec;
                FPSInfo.RecOut = _out[(int)enumFrameType.RecordStrm] / sec;
                FPSInfo.AvgBytes = (long)(_outBytes / sec);
                _in = new int[4];
                _out = new int[4];
                _outBytes = 0;
                _fpsTime = now;
            }
        }
    }
}
