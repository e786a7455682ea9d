// A caller of the AlneNix library: each step does one of its jobs on this machine (loopback only).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using AlneNix;
using libIVSDataStruct;
using Mono.Data.Sqlite;

class Program
{
    static readonly byte[] SpsPps = { 0, 0, 0, 1, 0x67, 0x42, 0xC0, 0x28, 0xDA, 0x01, 0xE0, 0x08, 0x9F, 0x95, 0, 0, 0, 1, 0x68, 0xCE, 0x3C, 0x80 };

    static byte[] Frame(bool key)
    {
        byte[] slice = key ? new byte[] { 0, 0, 0, 1, 0x65, 0x88, 0x84, 0x21 } : new byte[] { 0, 0, 0, 1, 0x41, 0x9A, 0x02, 0x13 };
        byte[] b = new byte[(key ? SpsPps.Length : 0) + slice.Length];
        if (key) SpsPps.CopyTo(b, 0);
        slice.CopyTo(b, b.Length - slice.Length);
        return b;
    }

    /// <summary>
    /// The frames of an H.264 Annex B file: each slice with the NAL units before it.
    /// </summary>
    static List<byte[]> ReadFrames(string file)
    {
        List<byte[]> frames = new List<byte[]>();
        byte[] b = File.ReadAllBytes(file);
        int start = 0;
        for (int i = 0; i + 4 < b.Length; i++)
        {
            if (b[i] != 0 || b[i + 1] != 0 || b[i + 2] != 1) continue;
            int type = b[i + 3] & 0x1f, next = i + 3;
            while (next + 3 < b.Length && !(b[next] == 0 && b[next + 1] == 0 && b[next + 2] == 1)) next++;
            if (next + 3 >= b.Length) next = b.Length;
            else if (b[next - 1] == 0) next--;
            if (type == 1 || type == 5)
            {
                frames.Add(new byte[next - start]);
                Array.Copy(b, start, frames[frames.Count - 1], 0, next - start);
                start = next;
            }
            i = next - 1;
        }
        return frames;
    }

    static bool IsKey(byte[] f)
    {
        for (int i = 0; i + 3 < f.Length; i++)
            if (f[i] == 0 && f[i + 1] == 0 && f[i + 2] == 1 && (f[i + 3] & 0x1f) == 5) return true;
        return false;
    }

    static void Main(string[] args)
    {
        string dir = AppDomain.CurrentDomain.BaseDirectory;

        // Configuration: config.xml beside the program.
        CGlobal.Config.Load(ref CGlobal.Config);
        CGlobal.Config.Basic.DeviceName = "Example NVR";
        CGlobal.Config.nic.Name = "lo";
        CGlobal.Config.Save();
        Console.WriteLine("config: {0} ({1} channels) in {2}", CGlobal.Config.Basic.DeviceName, CGlobal.Config.WorkMacList.Count, Path.Combine(dir, "config.xml"));

        // Recording: frames of channel 1 to an AVI file on the drive "records", with its row in NVRDB.db.
        CGlobal.HDDs.Add(new TxStruct.HDDInfo { SerialNumber = 1, Driver = Path.Combine(dir, "records"), Online = true });
        CAviWriteMgr.Init();
        CAviWriteMgr.DataPackage dp = new CAviWriteMgr.DataPackage { mac = "001122AABBCC", RecNo = 1, CameraName = "Gate", FrameQueue = new Queue<CNVRRecChannel.FramePackage>() };
        int now = (int)CNVRTime.DateTimeToTimeStamp(DateTime.UtcNow);
        for (int i = 0; i < 50; i++)
        {
            dp.FrameQueue.Enqueue(new CNVRRecChannel.FramePackage { Data = Frame(i % 25 == 0), IsKeyFrame = i % 25 == 0, UTCTime = now + i / 25, FrameType = CNVRRecChannel.enumFrameType.MasterStrm });
        }
        CAviWriteMgr.Add(dp);
        while (CAviWriteMgr.WriteQueueCount > 0) Thread.Sleep(50);
        CAviWriteMgr.Release();
        CAviWriteMgr.ThreadWrite.Join();
        foreach (string f in Directory.GetFiles(Path.Combine(dir, "records", CGlobal.Config.NVRHDLabel), "*.avi"))
            Console.WriteLine("recorded: {0} ({1} bytes)", f, new FileInfo(f).Length);

        // Export: H.264 video, audio from ADPCM, PCMA and PCMU, one caption per frame; a spot
        // export (args: spot FILE.h264) takes its frames from an H.264 file and is re-encoded.
        string clip = Path.Combine(dir, "clip.avi");
        List<byte[]> frames = args.Length > 1 && args[0] == "spot" ? ReadFrames(args[1]) : new List<byte[]>();
        for (int i = frames.Count; i < 25; i++) frames.Add(Frame(i == 0));
        CAviExport export = new CAviExport(clip);
        Console.WriteLine("export open: {0}", export.Open("001122AABBCC", 25, 1920, 1080));
        for (int i = 0; i < frames.Count; i++)
        {
            TxStruct.FramePackage v = new TxStruct.FramePackage { type = TxEnum.PackageType.Video, IsKeyFrame = IsKey(frames[i]), data = frames[i], Time = now + i / 25 };
            "Gate".CopyTo(0, v.Tail.CameraName, 0, 4);
            export.Write(v);
            TxEnum.RecAudioCodec codec = (TxEnum.RecAudioCodec)(i % 3);
            byte[] audio = new byte[codec == TxEnum.RecAudioCodec.ADPCM ? 178 : 160];
            TxStruct.FramePackage a = new TxStruct.FramePackage { type = TxEnum.PackageType.Audio, data = audio, Time = v.Time };
            a.Tail.FormatMap = (byte)codec;
            export.Write(a);
        }
        export.isSpot = args.Length > 1 && args[0] == "spot";
        export.Close();
        Console.WriteLine("exported: {0} ({1} bytes), end time {2}", clip, new FileInfo(clip).Length, CNVRTime.TimeStampToFormat(export.EndTime, "yyyy-MM-dd HH:mm:ss"));

        // Discovery: a device at 127.0.0.2 asks who is there; the recorder on lo answers it.
        CBroadCastMgr bc = new CBroadCastMgr(CTxUDPDefine.TypeIDs.NVR);
        bc.IsResponseAlive = true;
        bc.OnDeviceResponse += (nic, info) => Console.WriteLine("device: {0} {1}:{2}", info.mac, info.ip, info.port);
        using (UdpClient device = new UdpClient(new IPEndPoint(IPAddress.Parse("127.0.0.2"), CNICInfo.PORT)))
        {
            device.Client.ReceiveTimeout = 3000;
            byte[] query = CTxUDPCmd.QueryDevice(CTxUDPDefine.TypeIDs.VideoServer, new IPEndPoint(IPAddress.Parse("127.0.0.2"), CNICInfo.PORT), new byte[] { 0, 0x11, 0x22, 0xAA, 0xBB, 0xCC });
            device.Send(query, query.Length, new IPEndPoint(IPAddress.Loopback, CNICInfo.PORT));
            for (int i = 0; i < 2; i++)
            {
                IPEndPoint from = null;
                byte[] reply = device.Receive(ref from);
                CTxUDPParser.ResponseInfo info = CTxUDPParser.Parse(reply, reply.Length);
                Console.WriteLine("reply from {0}: {1} TCP {2}:{3}", from, info.ResponseCMD, info.ip, info.port);
            }
        }
        bc.Dispose();

        // Time.
        TimeZoneInformation tzi = CNVRTime.GetTimeZone();
        Console.WriteLine("time zone: {0} bias {1} min; {2} = {3}", tzi.standardName, tzi.bias, now, CNVRTime.TimeStampToFormat(now, "yyyy-MM-dd HH:mm:ss"));

        // Salted hash.
        string hash = CSimpleHash.ComputeHash("admin", "SHA256", null);
        Console.WriteLine("hash: {0} verify {1} / wrong {2}", hash, CSimpleHash.VerifyHash("admin", "SHA256", hash), CSimpleHash.VerifyHash("admim", "SHA256", hash));

        // H.264 decode: the picture size of a key frame.
        CH264 h264 = new CH264();
        h264.Open();
        byte[] key = Frame(true);
        IntPtr data = Marshal.AllocHGlobal(key.Length), bih = Marshal.AllocHGlobal(40), bits = Marshal.AllocHGlobal(1920 * 1080 * 3);
        Marshal.Copy(key, 0, data, key.Length);
        int n = h264.Decode(data, key.Length, bih, bits, 1920 * 1080 * 3, 0, false);
        Console.WriteLine("decoded: {0}x{1}, {2} bytes", Marshal.ReadInt32(bih, 4), Marshal.ReadInt32(bih, 8), n);
        h264.Close();
        Marshal.FreeHGlobal(data); Marshal.FreeHGlobal(bih); Marshal.FreeHGlobal(bits);

        // Recording core: camera 1 of the work list is the stand-in camera at 127.0.0.1:34000
        // (Camera.Device), recorded all week; args "rtsp URL" make camera 2 that RTSP camera.
        CConfig.WorkMacSettings cam = CGlobal.Config.WorkMacList[0];
        cam.mac = "001122AABB01"; cam.ip = "127.0.0.1"; cam.pwd = "1234"; cam.Static = cam.IsWork = true;
        cam.Schedules.Clear();
        for (byte d = 0; d < 7; d++) cam.Schedules.Add(new CConfig.ScheduleSettings { Weekly = d, StartTime = 0, EndTime = 86399 });
        CConfig.WorkMacSettings rtsp = CGlobal.Config.WorkMacList[1];
        rtsp.IsWork = args.Length > 1 && args[0] == "rtsp";
        rtsp.mac = "001122AABB02"; rtsp.ip = rtsp.IsWork ? args[1] : ""; rtsp.Port = 0; rtsp.Static = true; rtsp.CameraName = "Door";
        rtsp.Schedules = cam.Schedules;
        CGlobal.Config.Basic.AfterAlarm = 2;
        CGlobal.Config.Basic.MaxBufferSec = 1;
        CGlobal.Config.Save();
        CAviWriteMgr.Init();
        int since = (int)CNVRTime.DateTimeToTimeStamp(DateTime.UtcNow);
        CNVRRecord rec = new CNVRRecord();
        rec.Connect();
        // The channel recording camera 1 holds its IVS and motion-enhanced alarm status (CNVRRecord keeps its channels private).
        CNVRRecChannel chan1 = (CNVRRecChannel)((System.Collections.IDictionary)typeof(CNVRRecord).GetField("_dicChannel", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(rec))[1];
        for (int s = 1; s <= 8; s++)
        {
            Thread.Sleep(1000);
            // The camera's inputs: a sensor alarm for a second, a motion report once.
            if (s == 2 || s == 3) Camera.Device.Alarm(new TxStruct.AlarmInfo { Type = TxEnum.AlarmLogType.Sensor, IsAlarmOn = s == 2 });
            if (s == 2) Camera.Device.Alarm(new TxStruct.AlarmInfo { Type = TxEnum.AlarmLogType.Motion, RectList = new List<System.Drawing.Rectangle> { new System.Drawing.Rectangle(0, 0, 16, 16) } });
            // The camera's analytics: a removal (IVS, region 1) and a motion-enhanced alarm for a second.
            if (s == 4 || s == 5)
            {
                Camera.Device.IVSAlarm(new byte[] { 0, (byte)IVSTypes.Removal, 1, 0, 0, 0, 0, 0, 1, (byte)(s == 4 ? 1 : 0) });
                Camera.Device.MotionEnhancedAlarm(s == 5 ? new byte[] { 0, (byte)IVSTypes.Motion, 0 } :
                    new byte[] { 0, (byte)IVSTypes.Motion, 1, 0, 0, 0, 0, 0, 0, 64, 0, 48, 1, 0, 8, 0, 8, 0, 24, 0, 20, 0, 0, 0, 0, 0 });
            }
            rec.WorkProc();
            foreach (CNVRRecord.CameraStatusInfo c in rec.CameraStatusList)
                if (c.Connected) Console.WriteLine("{0}s camera {1} {2} ({3}): recording {4}, frames/s in {5} out {6}", s, c.RecNo, c.CameraName, c.ip, c.Recording, c.FPS_MasterIn, c.FPS_MasterOut);
            if (s == 4 || s == 5)
            {
                foreach (CIVSAlarmStatus ivs in chan1.ivsAlarm.Values) Console.WriteLine("{0}s camera 1 IVS {1}: alarm {2}", s, ivs.ivsType, ivs.isAlarm);
                foreach (CMotionEnhancedAlarmStatus m in chan1.motionEnhancedAlarm.Values)
                    Console.WriteLine("{0}s camera 1 motion-enhanced: alarm {1}, objects {2}", s, m.isAlarm, m.isAlarm ? string.Join(" ", m.GetAlarmObjectRectangles()) : "none");
            }
        }
        foreach (KeyValuePair<string, string> c in rec.GetConnectedCameras()) Console.WriteLine("connected: {0} at {1}", c.Key, c.Value);
        // The camera goes away (its address changes) and is removed.
        Camera.Device.Port = 0;
        Thread.Sleep(500);
        rec.Remove();
        Console.WriteLine("connected after removal: {0}", rec.GetConnectedCameras().Count);
        rec.Dispose();
        CAviWriteMgr.Release();
        CAviWriteMgr.ThreadWrite.Join();
        using (SqliteConnection db = new SqliteConnection("Data Source=" + Path.Combine(dir, "NVRDB.db") + ";Version=3"))
        {
            db.Open();
            foreach (string sql in new[] { "select RecNo, FileName, StartTime, EndTime from T_file", "select RecNo, Type, StartTime, EndTime from T_alarm" })
                using (SqliteDataReader r = new SqliteCommand(sql + " where EndTime>=@t", db) { Parameters = { new SqliteParameter("@t", since) } }.ExecuteReader())
                    while (r.Read()) Console.WriteLine("row: camera {0} {1} {2} - {3}", r[0], r[1] is string ? "file " + r[1] : "alarm " + (TxEnum.AlarmLogType)r.GetInt32(1), CNVRTime.TimeStampToFormat(r.GetInt32(2), "HH:mm:ss"), CNVRTime.TimeStampToFormat(r.GetInt32(3), "HH:mm:ss"));
        }
    }
}
