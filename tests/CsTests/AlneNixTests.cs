using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Text;
using AlneNix;
using Mono.Data.Sqlite;
using Xunit;

namespace CsTests
{
    public class AlneNixTests
    {
        static readonly byte[] SpsPps = { 0, 0, 0, 1, 0x67, 0x42, 0xC0, 0x28, 0xDA, 0x01, 0xE0, 0x08, 0x9F, 0x95, 0, 0, 0, 1, 0x68, 0xCE, 0x3C, 0x80 };
        static readonly byte[] IDR = { 0, 0, 0, 1, 0x65, 0x88, 0x84, 0x21 };
        static readonly string ConfigXml = AppDomain.CurrentDomain.BaseDirectory + "config.xml";

        static byte[] KeyFrame()
        {
            byte[] b = new byte[SpsPps.Length + IDR.Length];
            SpsPps.CopyTo(b, 0);
            IDR.CopyTo(b, SpsPps.Length);
            return b;
        }

        /// <summary>
        /// A new folder in alnenix-tests under the temp folder; RemoveTempDirs removes them all
        /// with whatever the code put beside them.
        /// </summary>
        static string TempDir()
        {
            string dir = Path.Combine(Path.GetTempPath(), "alnenix-tests", Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            return dir;
        }

        static void RemoveTempDirs()
        {
            Directory.Delete(Path.Combine(Path.GetTempPath(), "alnenix-tests"), true);
        }

        /// <summary>
        /// The samples of the first stream of the given type, read through avifil32 (audio: all of
        /// it as one).
        /// </summary>
        static List<byte[]> ReadStream(string file, CAvi.StreamTypes type)
        {
            List<byte[]> samples = new List<byte[]>();
            IntPtr pFile = IntPtr.Zero, pStream = IntPtr.Zero;
            Assert.Equal(CAvi.AVIErrCodes.AVIERR_OK, CAvi.AVIFileOpen(ref pFile, file, CAvi.OpenModes.OF_READ, 0));
            Assert.Equal(CAvi.AVIErrCodes.AVIERR_OK, CAvi.AVIFileGetStream(pFile, ref pStream, (int)type, 0));
            IntPtr buf = Marshal.AllocHGlobal(4096);
            int n = 0;
            int length = CAvi.AVIStreamLength(pStream);
            for (int i = 0; i < length; i += n)
            {
                int bytes = 0;
                Assert.Equal(CAvi.AVIErrCodes.AVIERR_OK, CAvi.AVIStreamRead(pStream, i, length - i, buf, 4096, ref bytes, ref n));
                byte[] b = new byte[bytes];
                Marshal.Copy(buf, b, 0, bytes);
                samples.Add(b);
            }
            Marshal.FreeHGlobal(buf);
            CAvi.AVIStreamRelease(pStream);
            CAvi.AVIFileRelease(pFile);
            return samples;
        }

        [Fact]
        public void ConfigLoadWithoutFileWritesDefaults()
        {
            File.Delete(ConfigXml);
            CConfig config = new CConfig();
            config.Load(ref config);
            CConfig saved = new CConfig();
            saved.Load(ref saved);
            File.Delete(ConfigXml);
            Assert.Equal(CGlobal.ConfigMachine.MAX_REC_CHANNEL, saved.WorkMacList.Count);
            Assert.Equal(CGlobal.ConfigMachine.MAX_HDD_SLOT_NUM + 1, saved.HDDs.Count);
        }

        [Fact]
        public void ConfigLoadFixingUpAFileKeepsItsSettings()
        {
            CConfig config = new CConfig();
            config.Basic.DeviceName = "Lobby";
            config.Save();
            CConfig loaded = new CConfig();
            loaded.Load(ref loaded);
            CConfig again = new CConfig();
            again.Load(ref again);
            File.Delete(ConfigXml);
            Assert.Equal("Lobby", loaded.Basic.DeviceName);
            Assert.Equal("Lobby", again.Basic.DeviceName);
            Assert.Equal(CGlobal.ConfigMachine.MAX_REC_CHANNEL, again.WorkMacList.Count);
        }

        [Fact]
        public void RecordingWritesFramesToAviFileAndItsRow()
        {
            string dir = TempDir();
            CGlobal.Config.NVRDB = Path.Combine(dir, "NVRDB.db");
            CGlobal.HDDs.Clear();
            CGlobal.HDDs.Add(new TxStruct.HDDInfo { SerialNumber = 7, Driver = dir, Online = true });
            int t0 = 1700000000;
            CAviWriteMgr.Init();
            try
            {
                for (int round = 0; round < 2; round++)
                {
                    CAviWriteMgr.DataPackage dp = new CAviWriteMgr.DataPackage { mac = "001122AABBCC", RecNo = 3, CameraName = "Gate", FrameQueue = new Queue<CNVRRecChannel.FramePackage>() };
                    for (int i = 0; i < 10; i++)
                    {
                        dp.FrameQueue.Enqueue(new CNVRRecChannel.FramePackage { Data = i == 0 ? KeyFrame() : new byte[] { 0, 0, 0, 1, 0x41, (byte)i }, IsKeyFrame = i == 0, UTCTime = t0 + round * 10 + i, FrameType = CNVRRecChannel.enumFrameType.MasterStrm });
                    }
                    CAviWriteMgr.Add(dp);
                    for (int w = 0; w < 200 && CAviWriteMgr.WriteQueueCount > 0; w++) System.Threading.Thread.Sleep(25);
                }
            }
            finally
            {
                CAviWriteMgr.Release();
                CAviWriteMgr.ThreadWrite.Join();
            }
            using (SqliteConnection conn = new SqliteConnection("Data Source=" + CGlobal.Config.NVRDB))
            {
                conn.Open();
                SqliteDataReader r = new SqliteCommand("select SN, FileName, Status, UseSpace, StartTime, EndTime, Open, RecNo, MAC from T_file", conn).ExecuteReader();
                Assert.True(r.Read());
                Assert.Equal(7, r.GetInt32(0));
                Assert.Equal((int)TxEnum.FileStatus.Used, r.GetInt32(2));
                Assert.Equal(2 * (KeyFrame().Length + 24 + 9 * (6 + 24)), r.GetInt64(3));
                Assert.Equal(t0, r.GetInt32(4));
                Assert.Equal(t0 + 19, r.GetInt32(5));
                Assert.Equal(0, r.GetInt32(6));
                Assert.Equal(3, r.GetInt32(7));
                Assert.Equal("001122AABBCC", r.GetString(8));
                List<byte[]> frames = ReadStream(Path.Combine(dir, CGlobal.Config.NVRHDLabel, r.GetString(1)), CAvi.StreamTypes.streamtypeVIDEO);
                Assert.False(r.Read());
                Assert.Equal(20, frames.Count);
                Assert.Equal(KeyFrame(), frames[10]);
                Assert.Equal(new byte[] { 0, 0, 0, 1, 0x41, 9 }, frames[19]);
            }
            CGlobal.HDDs.Clear();
            CGlobal.Config.NVRDB = "";
            RemoveTempDirs();
        }

        static void Record(int recNo, int t0, int count)
        {
            CAviWriteMgr.DataPackage dp = new CAviWriteMgr.DataPackage { mac = "001122AABBCC", RecNo = recNo, CameraName = "Gate", FrameQueue = new Queue<CNVRRecChannel.FramePackage>() };
            for (int i = 0; i < count; i++)
            {
                dp.FrameQueue.Enqueue(new CNVRRecChannel.FramePackage { Data = new byte[100], IsKeyFrame = true, UTCTime = t0 + i, FrameType = CNVRRecChannel.enumFrameType.MasterStrm });
            }
            CAviWriteMgr.Add(dp);
            for (int w = 0; w < 200 && CAviWriteMgr.WriteQueueCount > 0; w++) System.Threading.Thread.Sleep(25);
        }

        [Fact]
        public void FullFileMovesOnAndFullDriveRecyclesTheOldestFile()
        {
            string dir = TempDir();
            CGlobal.Config.NVRDB = Path.Combine(dir, "NVRDB.db");
            CGlobal.Config.BaseFileSize = 5 * (100 + 24);
            CGlobal.HDDs.Clear();
            CGlobal.HDDs.Add(new TxStruct.HDDInfo { SerialNumber = 1, Driver = dir, Online = true });
            CAviWriteMgr.Init();
            try
            {
                Record(2, 1000, 12);
                CGlobal.SetHDStatus(dir, TxEnum.HDStatus.Full);
                Record(2, 2000, 4);
            }
            finally
            {
                CAviWriteMgr.Release();
                CAviWriteMgr.ThreadWrite.Join();
                CGlobal.Config.BaseFileSize = new CConfig().BaseFileSize;
            }
            List<string> rows = new List<string>();
            using (SqliteConnection conn = new SqliteConnection("Data Source=" + CGlobal.Config.NVRDB))
            {
                conn.Open();
                SqliteDataReader r = new SqliteCommand("select FileName, Status, StartTime, EndTime from T_file order by FileName", conn).ExecuteReader();
                while (r.Read())
                {
                    rows.Add(string.Format("{0} {1}-{2}", (TxEnum.FileStatus)r.GetInt32(1), r.GetInt32(2), r.GetInt32(3)));
                    if (rows.Count == 1)
                        Assert.Single(ReadStream(Path.Combine(dir, CGlobal.Config.NVRHDLabel, r.GetString(0)), CAvi.StreamTypes.streamtypeVIDEO));
                }
            }
            Assert.Equal(new List<string> { "Used 2003-0", "Full 1005-1009", "Full 1010-2002" }, rows);
            CGlobal.HDDs.Clear();
            CGlobal.Config.NVRDB = "";
            RemoveTempDirs();
        }

        static CAviExport ExportClip(string file, int t0)
        {
            CAviExport export = new CAviExport(file);
            Assert.Equal(CAvi.AVIErrCodes.AVIERR_OK, export.Open("001122AABBCC", 5, 1920, 1080));
            for (int i = 0; i < 3; i++)
            {
                TxStruct.FramePackage v = new TxStruct.FramePackage { type = TxEnum.PackageType.Video, IsKeyFrame = i == 0, data = i == 0 ? KeyFrame() : new byte[] { 0, 0, 0, 1, 0x41, 1 }, Time = t0 + i };
                "Gate".CopyTo(0, v.Tail.CameraName, 0, 4);
                export.Write(v);
                TxStruct.FramePackage a = new TxStruct.FramePackage { type = TxEnum.PackageType.Audio, data = new byte[i == 0 ? 178 : 160 + i % 2 * 2], Time = t0 + i };
                a.data[0] = 0x55;
                a.Tail.FormatMap = (byte)i;
                export.Write(a);
            }
            export.Close();
            return export;
        }

        [Fact]
        public void ExportWritesVideoDecodedAudioAndCaptions()
        {
            string dir = TempDir();
            string file = Path.Combine(dir, "clip.avi");
            int t0 = (int)CNVRTime.DateTimeToTimeStamp(new DateTime(2024, 5, 6, 7, 8, 9, DateTimeKind.Utc));
            ExportClip(file, t0);
            List<byte[]> video = ReadStream(file, CAvi.StreamTypes.streamtypeVIDEO);
            List<byte[]> audio = ReadStream(file, CAvi.StreamTypes.streamtypeAUDIO);
            List<byte[]> text = ReadStream(file, CAvi.StreamTypes.streamtypeTEXT);
            Assert.Equal(3, video.Count);
            Assert.Equal(KeyFrame(), video[0]);
            byte[] adpcm = new byte[178], pcma = new byte[162], pcmu = new byte[160], pcm = null;
            adpcm[0] = pcma[0] = pcmu[0] = 0x55;
            new libAudioCodec.clsAdpcm(16).Decode(adpcm, 0, 175, ref pcm, 0, 0);
            MemoryStream expected = new MemoryStream();
            foreach (byte[] b in new[] { pcm, libAudioCodec.CPCMA.decode(pcma), libAudioCodec.CPCMU.decode(pcmu) })
                expected.Write(b, 0, b.Length);
            Assert.Equal(expected.ToArray(), Assert.Single(audio));
            // The audio stream's length counts 16-bit samples.
            IntPtr pFile = IntPtr.Zero, pStream = IntPtr.Zero;
            Assert.Equal(CAvi.AVIErrCodes.AVIERR_OK, CAvi.AVIFileOpen(ref pFile, file, CAvi.OpenModes.OF_READ, 0));
            Assert.Equal(CAvi.AVIErrCodes.AVIERR_OK, CAvi.AVIFileGetStream(pFile, ref pStream, (int)CAvi.StreamTypes.streamtypeAUDIO, 0));
            Assert.Equal(expected.Length / 2, CAvi.AVIStreamLength(pStream));
            CAvi.AVIStreamRelease(pStream);
            CAvi.AVIFileRelease(pFile);
            Assert.Equal(3, text.Count);
            string caption = "[" + new DateTime(2024, 5, 6, 7, 8, 10, DateTimeKind.Utc).ToLocalTime().ToString("yyyy-MM-dd HH:mm:ss") + " Gate]";
            Assert.Equal(129, text[1].Length);
            Assert.Equal(caption, Encoding.Default.GetString(text[1]).TrimEnd('\0'));
            RemoveTempDirs();
        }

        [Fact]
        public void ExportEndTimeIsTheLastVideoFrameTime()
        {
            string dir = TempDir();
            CAviExport export = ExportClip(Path.Combine(dir, "clip.avi"), 1700000000);
            Assert.Equal(1700000002, export.EndTime);
            RemoveTempDirs();
        }

        [Fact]
        public void AnswersDiscoveryQueryOnLoopbackWithAliveAndAliveEx()
        {
            CGlobal.Config.nic.Name = "lo";
            CGlobal.Config.Basic.TCPListenPort = 34001;
            List<CTxUDPParser.ResponseInfo> seen = new List<CTxUDPParser.ResponseInfo>();
            CBroadCastMgr bc = new CBroadCastMgr(CTxUDPDefine.TypeIDs.NVR);
            bc.IsResponseAlive = true;
            bc.OnDeviceResponse += (nic, info) => seen.Add(info);
            try
            {
                using (UdpClient device = new UdpClient(new IPEndPoint(IPAddress.Parse("127.0.0.2"), CNICInfo.PORT)))
                {
                    device.Client.ReceiveTimeout = 3000;
                    byte[] query = CTxUDPCmd.QueryDevice(CTxUDPDefine.TypeIDs.VideoServer, new IPEndPoint(IPAddress.Parse("127.0.0.2"), CNICInfo.PORT), new byte[6]);
                    device.Send(query, query.Length, new IPEndPoint(IPAddress.Loopback, CNICInfo.PORT));
                    List<ushort> cmds = new List<ushort>();
                    for (int i = 0; i < 2; i++)
                    {
                        IPEndPoint from = null;
                        byte[] reply = device.Receive(ref from);
                        cmds.Add((ushort)(reply[0] << 8 | reply[1]));
                        CTxUDPParser.ResponseInfo info = CTxUDPParser.Parse(reply, reply.Length);
                        Assert.Equal(CTxUDPDefine.TypeIDs.NVR, info.TypeID);
                        Assert.Equal("127.0.0.1", info.ip);
                        Assert.Equal(34001, info.port);
                    }
                    Assert.Equal(new List<ushort> { (ushort)CTxUDPDefine.Cmds.ResponseAlive, (ushort)CTxUDPDefine.Cmds.ResponseAliveEx }, cmds);
                }
            }
            finally
            {
                bc.Dispose();
                CGlobal.Config.nic.Name = "";
                CGlobal.Config.Basic.TCPListenPort = 34000;
            }
        }

        [Fact]
        public void TimeZoneIsThisMachinesAndTimeStampsConvert()
        {
            string tz = Environment.GetEnvironmentVariable("TZ");
            Environment.SetEnvironmentVariable("TZ", "NVT-8");
            TimeZoneInformation tzi = CNVRTime.GetTimeZone();
            Environment.SetEnvironmentVariable("TZ", tz);
            CNVRTime.GetTimeZone();
            Assert.Equal(-480, tzi.bias);
            Assert.Equal("NVT", tzi.standardName);
            Assert.Equal(86400.5, CNVRTime.DateTimeToTimeStamp(new DateTime(1970, 1, 2, 0, 0, 0, 500)));
            Assert.Equal(new DateTime(1970, 1, 2, 1, 1, 1), CNVRTime.TimeStampToDateTime(90061));
        }

        [Fact]
        public void SaltedHashVerifiesOnlyTheSameText()
        {
            foreach (string alg in new[] { "SHA256", null })
            {
                string hash = CSimpleHash.ComputeHash("admin", alg, null);
                Assert.NotEqual(hash, CSimpleHash.ComputeHash("admin", alg, null));
                Assert.True(CSimpleHash.VerifyHash("admin", alg, hash));
                Assert.False(CSimpleHash.VerifyHash("admim", alg, hash));
            }
        }

        [Fact]
        public void H264DecodeGivesThePictureSizeOfTheSps()
        {
            CH264 h264 = new CH264();
            Assert.True(h264.Open());
            byte[] key = KeyFrame();
            GCHandle frame = GCHandle.Alloc(key, GCHandleType.Pinned);
            IntPtr bih = Marshal.AllocHGlobal(40), bits = Marshal.AllocHGlobal(100);
            int n = h264.Decode(frame.AddrOfPinnedObject(), key.Length, bih, bits, 100, 0, false);
            Assert.Equal(1920, Marshal.ReadInt32(bih, 4));
            Assert.Equal(1080, Marshal.ReadInt32(bih, 8));
            Assert.Equal(100, n);
            h264.Close();
            frame.Free();
            Marshal.FreeHGlobal(bih);
            Marshal.FreeHGlobal(bits);
        }
    }
}
