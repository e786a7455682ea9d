/*
 * Holds the application's settings as public fields and nested settings classes, and persists them
 * as config.xml beside the executable using XmlSerializer. Load reads that file into the caller's
 * variable and falls back to a copy kept under DOM_PATH when the local file is missing or
 * unreadable. CheckLoadedConfig then normalises the result, rebuilding the HDD and channel lists
 * to the machine's slot and channel counts and saving if it had to. Save writes the local file and
 * then mirrors it into DOM_PATH, which keeps the two copies in step.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;
using System.IO.Compression;
using System.Windows.Forms;
using System.Net.Sockets;
using System.Xml.Serialization;
using System.Reflection;

namespace AlneNix
{
    public class CConfig
    {
        #region BasicSettings
        /// <summary>
        /// Each public field becomes an XML element; when an element is missing from the file,
        /// XmlSerializer leaves the field at the initializer value shown.
        /// </summary>
        public class BasicSettings
        {
            public string DeviceName = "Default";
            public string FwVersion = "6.0.0.0";
            public string MD5UID = "<MD5_UID>";
            public string MD5PWD = "<MD5_PWD>";

            public byte PreAlarm;
            public byte AfterAlarm;
            public byte KeepAlarm;

            public bool AlarmFullSpeed;
            public bool AlarmRecordWholeCourse;

            public int TCPListenPort = 34000;
            public int TCPListenNum = 16;
  		    public int TCPListenPort_SSL = 34000;
			public string TimeZoneID = "";
			public int MaxBufferSec = 10;
			public int MaxReadBufferSec = 10;
			public int ThresholdWriteSize = 64;

			public int MappingNo = 0;
			public int DaylightStart = 0;
			public int DaylightEnd = 0;
			public bool DaylightEnable = false;
			public short UTCOffset = 0;
			public int RecycleStartTime = 0;
            public string NTPServer = "";
			public bool DNSUsed = false;
			public bool NTPEnable = false;
			public int MaxClearBuffer = 10;
			public int AviWriteSleep = 0;
		}
        #endregion

        #region NTP Setting
        public class NTPSettings
        {
            public bool Enabled = false;
            public string NTPServer = "";
            /// <summary>
            /// 12 * 60 * 60 * 1000 = 43,200,000 ms, which is 12 hours.
            /// </summary>
            public int Interval = 12 * 60 * 60 * 1000;	//ms
        }
        #endregion

        #region BuzzerSetting
        public class BuzzerSettings
        {
            public bool BuzzerEnabled = true;
            public short BuzzerDuration = 0;
        }
        #endregion

        #region TimeZone Setting
        public class TimeZoneSettings
        {
            public string id = "";
            public int bias = 0;
            public string StandardName = "";
        }
        #endregion	

        #region WorkMac Settings
        /// <summary>
        /// One entry per recording channel: CheckLoadedConfig creates these numbered by RecNo from
        /// 1 and resets NetStatus on every load.
        /// </summary>
        public class WorkMacSettings
        {
            public string mac = "";
            public string ip = "";
            public int Port = 34000;
            public string uid = "admin";
            public string pwd = "<DEVICE_PASSWORD>";
            public string CameraName = "";
            public int RecNo;
            public bool Static;
            public CTxUDPDefine.TypeIDs TypeID = CTxUDPDefine.TypeIDs.VideoServer;
            public bool IsWork;
            public TxEnum.NetConnectStatus NetStatus = TxEnum.NetConnectStatus.Disconnected;
            public bool ssl;

            public TxStruct.CRTSPInfo rtspInfo;

            public List<ScheduleSettings> Schedules = new List<ScheduleSettings>();
            /// <summary>
            /// Copies every public instance field through reflection, so fields added later are
            /// included without changing this method. Schedules is handled apart: the clone keeps
            /// the fresh list from its own initializer and receives a Clone of each schedule, so
            /// editing the copy's schedules leaves the original's alone. Every other field is
            /// assigned as-is, so a field of reference type points at the same object in both
            /// instances.
            /// </summary>
            public WorkMacSettings Clone()
            {
                WorkMacSettings _workMac = new WorkMacSettings();
                FieldInfo[] infos = typeof(WorkMacSettings).GetFields(BindingFlags.Public | BindingFlags.Instance);
                foreach (FieldInfo info in infos)
                {
                    if (info.Name == "Schedules")
                    {
                        foreach (ScheduleSettings schSetting in this.Schedules)
                        {
                            _workMac.Schedules.Add(schSetting.Clone());
                        }
                        continue;
                    }
                    info.SetValue(_workMac, info.GetValue(this));
                }
                return _workMac;
            }
        }
        public class ScheduleSettings
        {
            public byte Weekly;
            public int StartTime;
            public int EndTime;

            /// <summary>
            /// All three fields are value types, so this memberwise copy shares nothing with the
            /// original.
            /// </summary>
            public ScheduleSettings Clone()
            {
                return new ScheduleSettings { Weekly = this.Weekly, StartTime = this.StartTime, EndTime = this.EndTime };
            }
        }
        #endregion

        #region HDD Settings
        /// <summary>
        /// CheckLoadedConfig keeps one entry per slot from 0 to MAX_HDD_SLOT_NUM; only slot 0 is
        /// built with IsRaid set and a Raid list covering the remaining slots.
        /// </summary>
        public class HDDSettings
        {
            public uint SerialNumber;
            public string Driver = "";
            public string Volume = "";
            public int Slot;
            public bool SlotOn = false;
            public bool WaitConfirm = false;

            public bool IsRaid = false;
            public List<RaidSettings> Raid = new List<RaidSettings>();
        }

        public class RaidSettings
        {
            public int Slot;
            public bool SlotOn = false;
        }
        #endregion

        /// <summary>
        /// 0x20000000 bytes is 536,870,912 bytes (512 MiB).
        /// </summary>
        public int REC_THRESHOLD_MEM_RESERVE = 0x20000000;
        //Health Check
        public int HDD_EXCEPTION_THRESHOLD = 3;

        public string DOM_PATH = "D:\\Backup\\WINNVR\\";
        public string NVRHDLabel = "WINNVR";

        /// <summary>
        /// 10 * 1024 * 1024 is computed as int (10,485,760), and the L on 20 promotes the final
        /// product to long: 209,715,200 bytes (200 MiB).
        /// </summary>
        public long BaseFileSize = 10 * 1024 * 1024 * 20L;
        /// <summary>
        /// 0x0780000000 is 32,212,254,720 bytes (30 GiB); the literal exceeds the int and uint
        /// ranges, so it is typed long.
        /// </summary>
        public long BaseHDReserve = 0x0780000000;

        public BasicSettings Basic = new BasicSettings();




        /// <summary>
        /// Serialize and Deserialize lock on this per-instance array, so reads and writes of
        /// config.xml exclude each other only among calls made through the same CConfig object.
        /// </summary>
        private byte[] _SerializeLock = new byte[1];

        public TxStruct.NICInfo nic = new TxStruct.NICInfo();
        public BuzzerSettings Buzzer = new BuzzerSettings();
        public List<HDDSettings> HDDs = new List<HDDSettings>();
        public string NVRDB = "";
        public NTPSettings NTP = new NTPSettings();
        public List<WorkMacSettings> WorkMacList = new List<WorkMacSettings>();
        public TimeZoneSettings tzs = new TimeZoneSettings();

        public string Redundant_MonitorMac = string.Empty;
        public Int64 Redundant_FileNo = -1;
        #region Config Function
        public CConfig()
        {

        }

        ~CConfig()
        {
        }

        /// <summary>
        /// On success Deserialize replaces the caller's variable with a newly deserialized instance
        /// and leaves this object's own fields unchanged, so the result must be read from config.
        /// If the local file fails, the DOM_PATH copy overwrites it and is tried once more. Any
        /// exception in that fallback is swallowed, and CheckLoadedConfig runs in every case.
        /// </summary>
        public void Load(ref CConfig config)
        {
            if (!this.Deserialize(ref config))
            {
                try
                {
                    string sourceFileName = this.DOM_PATH + "config.xml";
                    string destFileName = System.AppDomain.CurrentDomain.BaseDirectory + "config.xml";

                    if (File.Exists(sourceFileName))
                    {
                        File.Copy(sourceFileName, destFileName, true);
                        if (!this.Deserialize(ref config))
                        {
                            // Writes this instance's current values, not config, to the local file
                            // and to DOM_PATH.
                            this.Save();
                        }
                    }
                }
                catch (Exception)
                {
                }
            }
            this.CheckLoadedConfig(config);
        }
        /// <summary>
        /// Nothing is copied when serialization fails, so a failed write never overwrites the
        /// DOM_PATH copy. The copy is skipped when DOM_PATH does not exist or names the
        /// executable's own folder, compared case-insensitively, because File.Copy onto the same
        /// file throws. Exceptions from File.Copy are not caught here.
        /// </summary>
        public void Save()
        {
            if (this.Serialize(this))
            {
                if (Directory.Exists(this.DOM_PATH))
                {
                    if (System.AppDomain.CurrentDomain.BaseDirectory.ToLower() != this.DOM_PATH.ToLower())
                    {
                        string sourceFileName = System.AppDomain.CurrentDomain.BaseDirectory + "config.xml";
                        string destFileName = this.DOM_PATH + "config.xml";

                        File.Copy(sourceFileName, destFileName, true);
                    }
                }
            }
        }
        /// <summary>
        /// The XML is built in memory first, so an exception from XmlSerializer leaves the existing
        /// file untouched; only then is the file deleted and rewritten. On any exception it prints
        /// the message and returns false.
        /// </summary>
        private bool Serialize(CConfig config)
        {
            try
            {
                lock (_SerializeLock)
                {
                    string fileName = System.AppDomain.CurrentDomain.BaseDirectory + "config.xml";
                    XmlSerializer xmlSer = new XmlSerializer(config.GetType());
                    MemoryStream ms = new MemoryStream();
                    xmlSer.Serialize(ms, config);

                    byte[] buffer = ms.ToArray();
                    ms.Dispose();

                    // File.OpenWrite does not truncate, so deleting first keeps a shorter new
                    // document from being followed by leftover bytes of the old one.
                    if (File.Exists(fileName))
                    {
                        File.Delete(fileName);
                    }

                    FileStream fs = File.OpenWrite(fileName);
                    fs.Write(buffer, 0, buffer.Length);
                    fs.Flush();
                    fs.Close();
                    fs.Dispose();
                }
                return true;
            }
            catch (Exception e)
            {
                Console.WriteLine(e.Message);
                return false;
            }
        }

        /// <summary>
        /// Accepts the HDD list in one of two shapes: slot 0 marked RAID with exactly
        /// MAX_HDD_SLOT_NUM Raid entries, or slot 0 not RAID with exactly MAX_HDD_SLOT_NUM + 1
        /// entries in total. Any other non-empty list is cleared and rebuilt. It saves only when it
        /// had to create entries.
        /// </summary>
        private void CheckLoadedConfig(CConfig config)
        {
            bool bSave = false;
            if (config.HDDs.Count > 0)
            {
                if (config.HDDs[0].IsRaid == true)
                {
                    if (config.HDDs[0].Raid.Count != CGlobal.ConfigMachine.MAX_HDD_SLOT_NUM)
                    {
                        config.HDDs.Clear();
                    }
                }
                else
                {
                    if (config.HDDs.Count != (CGlobal.ConfigMachine.MAX_HDD_SLOT_NUM + 1))
                    {
                        config.HDDs.Clear();
                    }
                }
            }
            if (config.HDDs.Count == 0)
            {
                // Builds slots 0 through MAX_HDD_SLOT_NUM: with MAX_HDD_SLOT_NUM 4 that is five
                // entries, and slot 0 carries Raid entries for slots 1 to 4.
                for (int i = 0; i <= CGlobal.ConfigMachine.MAX_HDD_SLOT_NUM; i++)
                {
                    HDDSettings hdd = new HDDSettings();
                    hdd.SerialNumber = 0;
                    hdd.Driver = "";
                    hdd.Slot = i;
                    hdd.SlotOn = false;
                    hdd.Volume = "";
                    hdd.WaitConfirm = false;
                    if (hdd.Slot == 0)
                    {
                        hdd.IsRaid = true;
                        for (int j = 1; j <= CGlobal.ConfigMachine.MAX_HDD_SLOT_NUM; j++)
                        {
                            RaidSettings raid = new RaidSettings();
                            raid.Slot = j;
                            raid.SlotOn = false;
                            hdd.Raid.Add(raid);
                        }
                    }
                    else
                    {
                        hdd.IsRaid = false;
                    }
                    config.HDDs.Add(hdd);
                }
                bSave = true;
            }
            else if (config.HDDs[0].Raid.Count == 0)
            {
                config.HDDs[0].IsRaid = true;
                for (int j = 1; j <= CGlobal.ConfigMachine.MAX_HDD_SLOT_NUM; j++)
                {
                    RaidSettings raid = new RaidSettings();
                    raid.Slot = j;
                    raid.SlotOn = false;
                    config.HDDs[0].Raid.Add(raid);
                }
                bSave = true;
            }
            if (config.WorkMacList.Count == 0)
            {
                // Channels are numbered from 1, so RecNo runs from 1 to MAX_REC_CHANNEL.
                for (int i = 1; i <= CGlobal.ConfigMachine.MAX_REC_CHANNEL; i++)
                {
                    WorkMacSettings mac = new WorkMacSettings();
                    mac.RecNo = i;
                    mac.IsWork = false;
                    config.WorkMacList.Add(mac);
                }
                bSave = true;
            }

            //避免影響外部接取此list，在外面做此初始化動作也可，但會有key value的問題
            foreach (WorkMacSettings wmSetting in config.WorkMacList)
            {
                // NetStatus is serialized with the other fields, so a value saved while a channel
                // was connected would otherwise come back on the next load; this reset by itself
                // does not trigger a save.
                wmSetting.NetStatus = TxEnum.NetConnectStatus.Disconnected;
            }

            if (bSave)
            {
                config.Save();
            }
        }
        /// <summary>
        /// Returns false without touching config when the file is missing, is no longer than the
        /// 21-character declaration, does not begin with exactly that declaration, or fails to
        /// deserialize; any exception is swallowed. A file that starts with a byte-order mark or a
        /// different declaration is therefore rejected.
        /// </summary>
        private bool Deserialize(ref CConfig config)
        {
            try
            {
                string fileName = System.AppDomain.CurrentDomain.BaseDirectory + "config.xml";

                if (!File.Exists(fileName))
                {
                    return false;
                }
                lock (_SerializeLock)
                {
                    string config_xml = "<?xml version=\"1.0\"?>";
                    FileStream fs = File.OpenRead(fileName);
                    byte[] buffer = new byte[fs.Length];
                    fs.Read(buffer, 0, buffer.Length);
                    fs.Close();
                    fs.Dispose();

                    if (buffer.Length <= config_xml.Length)
                    {
                        return false;
                    }
                    string header_string = System.Text.Encoding.UTF8.GetString(buffer, 0, config_xml.Length);
                    if (header_string != config_xml)
                    {
                        return false;
                    }

                    MemoryStream ms = new MemoryStream(buffer);
                    XmlSerializer xmlSer = new XmlSerializer(config.GetType());
                    config = (CConfig)xmlSer.Deserialize(ms);
                    return true;
                }
            }
            catch (Exception)
            {
            }
            return false;
        }
        #endregion
    }
}
