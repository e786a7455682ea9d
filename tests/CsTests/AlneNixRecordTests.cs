using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Threading;
using AlneNix;
using libIVSDataStruct;
using Mono.Data.Sqlite;
using Xunit;

namespace CsTests
{
    /// <summary>
    /// The recording core (CNVRRecord) as a caller runs it: cameras from CGlobal.Config, WorkProc
    /// ticks, the database and the record folder in a temp folder.
    /// </summary>
    public class AlneNixRecordTests : IDisposable
    {
        readonly CConfig _config = CGlobal.Config;
        readonly string _dir = Path.Combine(Path.GetTempPath(), "alnenix-record-tests", Guid.NewGuid().ToString("N"));
        CNVRRecord _rec;

        void Start(params CConfig.WorkMacSettings[] cameras)
        {
            Directory.CreateDirectory(_dir);
            CGlobal.Config = new CConfig();
            CGlobal.Config.NVRDB = Path.Combine(_dir, "NVRDB.db");
            CGlobal.Config.Basic.MaxBufferSec = 1;
            CGlobal.Config.Basic.AfterAlarm = 5;
            CGlobal.Config.WorkMacList.AddRange(cameras);
            CGlobal.HDDs.Clear();
            CGlobal.HDDs.Add(new TxStruct.HDDInfo { SerialNumber = 1, Driver = _dir, Online = true });
            Camera.Device = new Camera.DeviceSettings();
            CNVRDB.ExecuteNonQuery("select 1");
            _rec = new CNVRRecord();
        }

        public void Dispose()
        {
            if (_rec != null) _rec.Dispose();
            // Packages the channels handed on with no writer running.
            CAviWriteMgr.DropData();
            CGlobal.Config = _config;
            CGlobal.HDDs.Clear();
            Camera.Device = new Camera.DeviceSettings();
            if (Directory.Exists(_dir)) Directory.Delete(Path.GetDirectoryName(_dir), true);
        }

        static CConfig.WorkMacSettings Cam(int recNo, string ip, params CConfig.ScheduleSettings[] schedules)
        {
            return new CConfig.WorkMacSettings { mac = "0011223344" + recNo.ToString("D2"), ip = ip, uid = "admin", pwd = "1234", RecNo = recNo, Static = true, IsWork = true, Schedules = new List<CConfig.ScheduleSettings>(schedules) };
        }

        static CConfig.ScheduleSettings Today(int start, int end)
        {
            return new CConfig.ScheduleSettings { Weekly = (byte)DateTime.Now.DayOfWeek, StartTime = start, EndTime = end };
        }

        /// <summary>
        /// Runs WorkProc ticks until done, for at most 5 s.
        /// </summary>
        void Until(Func<bool> done)
        {
            for (int i = 0; i < 50 && !done(); i++)
            {
                Thread.Sleep(100);
                _rec.WorkProc();
            }
            Assert.True(done(), "timed out");
        }

        CNVRRecord.CameraStatusInfo Status(int recNo)
        {
            return _rec.CameraStatusList.Find(c => c.RecNo == recNo);
        }

        List<object[]> Rows(string sql)
        {
            List<object[]> rows = new List<object[]>();
            using (SqliteConnection conn = new SqliteConnection("Data Source=" + CGlobal.Config.NVRDB + ";Version=3"))
            {
                conn.Open();
                using (SqliteCommand cmd = new SqliteCommand(sql, conn))
                using (SqliteDataReader r = cmd.ExecuteReader())
                {
                    while (r.Read())
                    {
                        object[] row = new object[r.FieldCount];
                        r.GetValues(row);
                        rows.Add(row);
                    }
                }
            }
            return rows;
        }

        [Fact]
        public void ConnectedCameraRecordsItsFramesToAviFilesWithRowsAndLinks()
        {
            CAviWriteMgr.Init();
            try
            {
                Start(Cam(1, "127.0.0.1", Today(0, 86399)));
                _rec.Connect();
                Until(() => Rows("select FileName from T_file where Status=" + (int)TxEnum.FileStatus.Used + " and EndTime>=StartTime+2").Count > 0);
            }
            finally
            {
                CAviWriteMgr.Release();
                CAviWriteMgr.ThreadWrite.Join();
            }
            object[] row = Rows("select FileName, RecNo, MAC, CameraName from T_file")[0];
            Assert.Equal(new object[] { 1L, "001122334401", "Camera" }, new object[] { row[1], row[2], row[3] });
            string avi = Path.Combine(_dir, CGlobal.Config.NVRHDLabel, (string)row[0]);
            IntPtr pFile = IntPtr.Zero, pStream = IntPtr.Zero;
            Assert.Equal(CAvi.AVIErrCodes.AVIERR_OK, CAvi.AVIFileOpen(ref pFile, avi, CAvi.OpenModes.OF_READ, 0));
            Assert.Equal(CAvi.AVIErrCodes.AVIERR_OK, CAvi.AVIFileGetStream(pFile, ref pStream, (int)CAvi.StreamTypes.streamtypeVIDEO, 0));
            Assert.True(CAvi.AVIStreamLength(pStream) >= 25);
            CAvi.AVIStreamRelease(pStream);
            CAvi.AVIFileRelease(pFile);
            string[] links = Directory.GetFiles(Path.Combine(_dir, CNVRRecord.SYMLINK_DIR_NAME), CNVRRecord.SYMLINK_AREA_ID + "Cam001*.avi");
            Assert.Equal(avi, SymbolicLink.GetTarget(Assert.Single(links)));
        }

        [Fact]
        public void SensorAndOnvifMotionAlarmsOpenAndCloseTheirRows()
        {
            using (RTSPClientTests.Server srv = new RTSPClientTests.Server("Digest", false))
            {
                CConfig.WorkMacSettings onvif = Cam(2, srv.Url);
                onvif.Port = 0;
                onvif.rtspInfo = new TxStruct.CRTSPInfo { onvifInfo = new TxStruct.OnvifInfo { profile = "profile_1", uri = "http://127.0.0.1/onvif/media" } };
                Start(Cam(1, "127.0.0.1"), onvif);
                _rec.Connect();
                Until(() => Status(1).Connected && Status(1).CameraName == "Camera");
                Camera.Device.Alarm(new TxStruct.AlarmInfo { ChannelID = 0, Type = TxEnum.AlarmLogType.Sensor, IsAlarmOn = true });
                _rec.UpdateOnvifMotionAlarm("http://127.0.0.1/onvif/media", "profile_1", true);
                Assert.Equal(2, Rows("select * from T_alarm where EndTime=StartTime").Count);
                Thread.Sleep(1100);
                Camera.Device.Alarm(new TxStruct.AlarmInfo { ChannelID = 0, Type = TxEnum.AlarmLogType.Sensor, IsAlarmOn = false });
                _rec.UpdateOnvifMotionAlarm("http://127.0.0.1/onvif/media", "profile_1", false);
                _rec.WorkProc();
            }
            List<object[]> rows = Rows("select RecNo, Type, CameraName from T_alarm where EndTime>StartTime order by RecNo");
            Assert.Equal(new object[] { 1L, (long)TxEnum.AlarmLogType.Sensor, "Camera" }, rows[0]);
            Assert.Equal(new object[] { 2L, (long)TxEnum.AlarmLogType.Motion, "" }, rows[1]);
        }

        [Fact]
        public void CameraIVSAndMotionEnhancedAlarmsTurnTheChannelsStatusOnAndOff()
        {
            Start(Cam(1, "127.0.0.1"));
            _rec.Connect();
            Until(() => Status(1).Connected);
            CNVRRecChannel chan = (CNVRRecChannel)((IDictionary)typeof(CNVRRecord).GetField("_dicChannel", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(_rec))[1];
            foreach (byte on in new byte[] { 1, 0 })
            {
                Camera.Device.IVSAlarm(new byte[] { 0, (byte)IVSTypes.Removal, 1, 0, 0, 0, 0, 0, 1, on });
                Camera.Device.MotionEnhancedAlarm(new byte[] { 0, (byte)IVSTypes.Motion, on, 0, 0, 0, 0, 0, 0, 64, 0, 48, 0 });
                Assert.Equal(on == 1, ((CIVSAlarmStatus)chan.ivsAlarm[IVSTypes.Removal]).isAlarm);
                Assert.Equal(on == 1, ((CMotionEnhancedAlarmStatus)chan.motionEnhancedAlarm[IVSTypes.Motion]).isAlarm);
            }
        }

        [Fact]
        public void ScheduleTurnsRecordingOnAndOff()
        {
            int now = (int)DateTime.Now.TimeOfDay.TotalSeconds;
            Start(Cam(1, "127.0.0.1", Today(now - 60, now + 1)));
            _rec.Connect();
            Until(() => Status(1).Recording);
            Until(() => !Status(1).Recording);
            Assert.True(Status(1).FPS_MasterIn > 0);
        }

        [Fact]
        public void RtspCameraDeliversFramesThroughCRTSPLive555()
        {
            using (RTSPClientTests.Server srv = new RTSPClientTests.Server("Digest", false))
            {
                CConfig.WorkMacSettings rtsp = Cam(1, srv.Url);
                rtsp.Port = 0;
                Start(rtsp);
                _rec.Connect();
                Until(() => Status(1).FPS_MasterIn > 0);
                Assert.True(Status(1).Connected);
            }
        }

        [Fact]
        public void GetConnectedCamerasListsOnlyTheCameraServedAtItsAddress()
        {
            Start(Cam(1, "127.0.0.1"), Cam(2, "127.0.0.2"));
            _rec.Connect();
            Until(() => { _rec.Remove(); return _rec.GetConnectedCameras().Count == 1; });
            Assert.Equal("127.0.0.1", _rec.GetConnectedCameras()["001122334401"]);
        }

        [Fact]
        public void DisconnectedCameraIsRemovedWithItsDisconnectRow()
        {
            Start(Cam(1, "127.0.0.1"));
            _rec.Connect();
            Until(() => Status(1).Connected);
            Camera.Device.Port = 34001;
            Until(() => { _rec.Remove(); return _rec.GetConnectedCameras().Count == 0; });
            _rec.WorkProc();
            Assert.False(Status(1).Connected);
            Assert.Single(Rows("select * from T_alarm where RecNo=1 and Type=" + (int)TxEnum.AlarmLogType.Disconnect));
        }

        [Fact]
        public void DynamicCameraReportingANewAddressDropsItsOldConnection()
        {
            CConfig.WorkMacSettings cam = Cam(1, "");
            cam.Static = false;
            Start(cam);
            CTxUDPParser.ResponseInfo info = new CTxUDPParser.ResponseInfo { mac = cam.mac, ip = "127.0.0.1", port = cam.Port, TypeID = cam.TypeID };
            _rec.CameraConnectDynamic(info);
            _rec.Connect();
            Until(() => Status(1).Connected);
            info.ip = "127.0.0.2";
            _rec.CameraConnectDynamic(info);
            Until(() => { _rec.Remove(); return _rec.GetConnectedCameras().Count == 0; });
        }

        [Fact]
        public void SymLinksToSameNamedFilesInTwoFoldersKeepOne()
        {
            foreach (string sub in new[] { "a", "b" })
            {
                Directory.CreateDirectory(Path.Combine(_dir, sub));
                File.WriteAllText(Path.Combine(_dir, sub, "001.avi"), "");
            }
            string links = CNVRRecord.GetOrCreateSymlinkDir(_dir);
            SymbolicLink.CreateFileLink(Path.Combine(links, "1.avi"), Path.Combine(_dir, "a", "001.avi"));
            SymbolicLink.CreateFileLink(Path.Combine(links, "2.avi"), Path.Combine(_dir, "b", "001.avi"));
            Assert.Equal(new[] { "001.avi" }, CNVRRecord.GetSymLinks(_dir).Keys);
        }

        [Fact]
        public void ReconnectedRtspCameraGetsItsFullVideoLossWait_InAZoneBehindUtc()
        {
            string tz = Environment.GetEnvironmentVariable("TZ");
            Environment.SetEnvironmentVariable("TZ", "America/New_York");
            TimeZoneInfo.ClearCachedData();
            try
            {
                CConfig.WorkMacSettings rtsp = Cam(1, "rtsp://127.0.0.1:1/live");
                rtsp.Port = 0;
                Start(rtsp);
                // The channel's earlier client went quiet: its video-loss wait has run out.
                CNVRRecChannel chan = (CNVRRecChannel)((IDictionary)typeof(CNVRRecord).GetField("_dicChannel", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(_rec))[1];
                chan.VLossAlarm = new CNVRRecChannel.Alarm { IsRTSP = true, ForceDisconnect = true, StartTime = DateTime.UtcNow.AddMinutes(-1) };
                _rec.Connect();
                _rec.WorkProc();
                _rec.WorkProc();
                Assert.True(Status(1).Connected);
            }
            finally
            {
                Environment.SetEnvironmentVariable("TZ", tz);
                TimeZoneInfo.ClearCachedData();
            }
        }

        [Fact]
        public void RtspLoginIsReportedAfterAnEarlierFailedOne()
        {
            using (RTSPClientTests.Server wrong = new RTSPClientTests.Server("Digest", false))
            using (RTSPClientTests.Server right = new RTSPClientTests.Server("Digest", false))
            using (CRTSPLive555 rtsp = new CRTSPLive555("001122334401", 1))
            {
                List<bool> logins = new List<bool>();
                AutoResetEvent got = new AutoResetEvent(false);
                rtsp.OnRtspLogin += (s, ok) => { lock (logins) logins.Add(ok); got.Set(); };
                rtsp.Connect(wrong.Url, "admin", "0000", false, false);
                Assert.True(got.WaitOne(5000));
                rtsp.Connect(right.Url, "admin", "1234", false, false);
                Assert.True(got.WaitOne(5000));
                Assert.Equal(new[] { false, true }, logins);
            }
        }
    }
}
