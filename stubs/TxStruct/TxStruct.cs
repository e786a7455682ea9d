// Stand-in for the recorder's outside structure library TxStruct: the structures and fields
// AlneNix reads and writes.
using System;
using System.Collections.Generic;
using System.Drawing;

namespace TxStruct
{
    /// <summary>
    /// One camera frame or audio packet with its tail (camera name, audio format).
    /// </summary>
    public class FramePackage
    {
        public TxEnum.PackageType type;
        public bool IsKeyFrame;
        /// <summary>
        /// Seconds since 1970-01-01 UTC.
        /// </summary>
        public int Time;
        public byte[] data;
        public FrameTail Tail = new FrameTail();
    }

    public class FrameTail
    {
        public char[] CameraName = new char[32];
        /// <summary>
        /// A TxEnum.RecAudioCodec value for audio packets.
        /// </summary>
        public byte FormatMap;
    }

    /// <summary>
    /// One row of the recording file table (T_file) and where the file lies.
    /// </summary>
    public class DBFileInfo
    {
        public uint SerialNumber;
        public string Driver = "";
        public string FileName;
        public string FullFileName;
        public TxEnum.FileStatus Status;
        public long UseSpace;
        public int StartTime;
        public int EndTime;
        public int MasterTime;
        public int SlaveTime;
        public bool OpenFlag;
        public int RecNo;
        public int AviFrameIndex;
    }

    /// <summary>
    /// A recording drive; a class, so a change made through a list item stays in the list.
    /// </summary>
    public class HDDInfo
    {
        public uint SerialNumber;
        public string Driver = "";
        public bool Online;
        public bool Work;
        public TxEnum.HDStatus Status;
        public int ExceptionCount;
    }

    public class CRTSPInfo
    {
        public OnvifInfo onvifInfo;
    }

    public class OnvifInfo
    {
        public string profile;
        public string uri;
    }

    /// <summary>
    /// A network interface's settings; kept in config.xml.
    /// </summary>
    [Serializable]
    public class NICInfo
    {
        public string Name = "";
        public string IP = "";
        public string Gateway = "";
        public bool DHCPEnabled;
    }

    public class AlarmInfo
    {
        public int ChannelID;
        public TxEnum.AlarmLogType Type;
        public bool IsAlarmOn;
        public List<Rectangle> RectList;
    }

    /// <summary>
    /// One row of the alarm log table (T_alarm).
    /// </summary>
    public class AlarmLogInfo
    {
        public int RecNo;
        public TxEnum.AlarmLogType Type;
        public string MAC;
        public int StartTime;
        public int EndTime;
        public string CameraName;
    }
}
