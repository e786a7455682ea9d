/*
 * Runs one foreground thread that drains a shared queue of frame batches into AVI files. Producers
 * call Add, which queues a non-empty DataPackage under _WriteQueueLock and signals _WriteEvent;
 * WriteProc peeks the head package, hands it to WriteToFile and removes it according to the
 * returned WriteErrCode. WriteToFile asks CNVRDB for the target file, opens it through CAviWrite
 * (appending to a used file, creating a new or recycled one), writes frames until the batch, the
 * file size budget or a frame cap runs out, then stores size, status and times in T_file. Init
 * starts the thread and Release stops it; files that fail to open or write are renamed to a bad
 * extension and their record removed.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Collections;
using System.Threading;
using System.Windows.Forms;
using System.IO;

namespace AlneNix
{
#pragma warning disable 1591

    public class CAviWriteMgr
    {
        /// <summary>
        /// WriteProc removes the head package for every code it has a case for except NoFile;
        /// ChangeFile has no case, so the package and its unwritten frames stay at the head and are
        /// written again into the next file CNVRDB hands out.
        /// </summary>
        public enum WriteErrCode
        {
            OK = 0, //写入成功
            FAULT = 1, //不知道什么原因写入失败
            ChangeFile = 2, //需要换文件
            WriteException = 3, //写入异常
            OpenException = 4, //打开异常
            HDDException = 5, //硬盘异常
            NoFile = 6, //没写文件
        }
        /// <summary>
        /// 录像写入线程
        /// </summary>
        private static ManualResetEvent _WriteEvent = new ManualResetEvent(true);
        private static Thread _ThreadWrite = null;
        public static Thread ThreadWrite
        {
            get
            {
                return _ThreadWrite;
            }
        }
        /// <summary>
        /// Loop condition of WriteProc: Release clears it to stop the thread, and WriteProc also
        /// clears it on exit, so after an exception it reads false even though Release was never
        /// called.
        /// </summary>
        private static bool _WriteThreadFlag = true;
        public static bool WriteTheardFlag
        {
            get { return _WriteThreadFlag; }
        }
        /// <summary>
        /// Shared by producers and the writer thread; 1024 is only the initial capacity, so the
        /// queue grows without limit if writing falls behind.
        /// </summary>
        private static Queue<DataPackage> _WriteQueue = new Queue<DataPackage>(1024);
        /// <summary>
        /// Every Enqueue, Peek, Dequeue and Clear on the queue takes this lock; the Count reads in
        /// WriteQueueCount and in the WriteProc loop do not.
        /// </summary>
        private static Byte[] _WriteQueueLock = new Byte[1];

        public static int WriteQueueCount
        {
            get
            {
                return _WriteQueue.Count;
            }
        }

        /// <summary>
        /// Raised on every failed stream write in WriteToFile, and on a caught exception only when
        /// the drive name is one character; nothing in this class resets it.
        /// </summary>
        private static int _AviWriteErrorCount = 0;
        public static int AviWriteErrorCount
        {
            get { return _AviWriteErrorCount; }
            set
            {
                _AviWriteErrorCount = value;
            }
        }
        /// <summary>
        /// WriteProc sets this back to 0 after each package it handles, whatever the outcome, so a
        /// value set from outside stays nonzero only while no package completes.
        /// </summary>
        private static int _AviWriteHandShake = 0;
        public static int AviWriteHandShake
        {
            get { return _AviWriteHandShake; }
            set { _AviWriteHandShake = value; }
        }
        /// <summary>
        /// One batch of frames for recording RecNo; mac and CameraName go to CNVRDB to pick the
        /// target file, and mac is also written into the file's record.
        /// </summary>
        public class DataPackage
        {
            public string mac;
            public int RecNo;
            public string CameraName;
            public Queue<CNVRRecChannel.FramePackage> FrameQueue;
        }
        /// <summary>
        /// IsBackground false makes this a foreground thread, so the process does not end until
        /// WriteProc returns; Release is needed to let it exit.
        /// </summary>
        public static void Init()
        {
            _WriteThreadFlag = true;
            _ThreadWrite = new Thread(new ThreadStart(WriteProc));
            _ThreadWrite.Name = "AVIFile Write Thread";
            _ThreadWrite.IsBackground = false;
            _ThreadWrite.Priority = ThreadPriority.Normal;
            _ThreadWrite.Start();
        }
        public static void Release()
        {
            // The flag is cleared before the event is set so the woken thread sees it; packages
            // already queued are still written first, since the inner loop does not check the
            // flag.
            _WriteThreadFlag = false;
            _WriteEvent.Set();
        }
        public static void SetEvent()
        {
            _WriteEvent.Set();
        }
        /// <summary>
        /// 写入队列尾端，并触发线程
        /// </summary>
        /// <param name="dp"></param>
        public static void Add(DataPackage dp)
        {
            try
            {
                lock (_WriteQueueLock)
                {
                    // Null packages and packages without frames are not queued; the event is set
                    // either way, which at worst wakes the writer to find nothing new.
                    if (dp != null && dp.FrameQueue != null && dp.FrameQueue.Count>0)
                    {
                        _WriteQueue.Enqueue(dp);
                    }
                }
                _WriteEvent.Set();
            }
            catch { }
        }
        /// <summary>
        /// 清除未写入的帧
        /// </summary>
        public static void DropData()
        {
            try
            {
                lock (_WriteQueueLock)
                {
                    // Drops every queued package, including the one WriteProc may be writing; that
                    // write still finishes because WriteProc holds its own reference.
                    _WriteQueue.Clear();
                }
                _WriteEvent.Set();
            }
            catch { }
        }
        /// <summary>
        /// Thread body: until _WriteThreadFlag is cleared, it drains the queue one package at a
        /// time and then waits on _WriteEvent.
        /// </summary>
        private static void WriteProc()
        {
            try
            {
                while (_WriteThreadFlag)
                {
                    while (_WriteQueue.Count > 0)
                    {
                        DataPackage dp;
                        lock (_WriteQueueLock)
                        {
                            // The head is only peeked, not removed, so a package that must be
                            // retried keeps its place at the front.
                            dp = _WriteQueue.Peek();
                        }
                        if (dp != null)
                        {
                            if (dp.FrameQueue != null && dp.FrameQueue.Count > 0)
                            {
                                // WriteToFile runs outside the lock, so Add and DropData are not
                                // blocked during file and database work.
                                WriteErrCode err = WriteToFile(dp);
                                switch (err)
                                {
                                    case WriteErrCode.OK:
                                        lock (_WriteQueueLock)
                                        {
                                            // Removed only if it is still the head: DropData may
                                            // have cleared the queue during the write and new
                                            // packages may have arrived, and without this check
                                            // one of those would be dequeued unwritten.
                                            if (_WriteQueue.Count > 0 && _WriteQueue.Peek() == dp) _WriteQueue.Dequeue();
                                        }
                                        break;
                                    case WriteErrCode.WriteException:   //打开写入通，可能是磁盘写错误，不换文件
                                        CLog.WriteLine(CLog.LogType.Error, "[AviWrite] Write To File Error RecNo[{0}]", dp.RecNo);
                                        lock (_WriteQueueLock)
                                        {
                                            if (_WriteQueue.Count > 0 && _WriteQueue.Peek() == dp) _WriteQueue.Dequeue();
                                        }
                                        break;
                                    case WriteErrCode.OpenException:   //打开或创建出错，换文件
                                        CLog.WriteLine(CLog.LogType.Error, "[AviWrite] Open Exception , Drop Frame Queue RecNo[{0}]", dp.RecNo);
                                        lock (_WriteQueueLock)
                                        {
                                            if (_WriteQueue.Count > 0 && _WriteQueue.Peek() == dp) _WriteQueue.Dequeue();
                                        }
                                        break;
                                    case WriteErrCode.FAULT:
                                        lock (_WriteQueueLock)
                                        {
                                            if (_WriteQueue.Count > 0 && _WriteQueue.Peek() == dp) _WriteQueue.Dequeue();
                                        }
                                        break;
                                    // No dequeue: the same package is peeked again on the next
                                    // pass, after the configured pause, until CNVRDB supplies a
                                    // file.
                                    case WriteErrCode.NoFile:
                                        CLog.WriteLine(CLog.LogType.Error, "[AviWrite] Can't get write file , Drop Frame Queue RecNo[{0}]", dp.RecNo);
                                        break;
                                    case WriteErrCode.HDDException:
                                        CLog.WriteLine(CLog.LogType.Error, "[AviWrite] HDD Exception , Drop Frame Queue RecNo[{0}]", dp.RecNo);
                                        lock (_WriteQueueLock)
                                        {
                                            if (_WriteQueue.Count > 0 && _WriteQueue.Peek() == dp) _WriteQueue.Dequeue();
                                        }
                                        break;
                                }
                            }
                            else
                            {
                                // Packages without frames are removed without any write.
                                lock (_WriteQueueLock)
                                {
                                    if (_WriteQueue.Count > 0 && _WriteQueue.Peek() == dp) _WriteQueue.Dequeue();
                                }
                            }
                        }
                        else
                        {
                            lock (_WriteQueueLock)
                            {
                                if (_WriteQueue.Count > 0 && _WriteQueue.Peek() == dp) _WriteQueue.Dequeue();
                            }
                        }
                        // Optional pause between packages, taken from configuration; 0 or less
                        // means no pause.
                        if (CGlobal.Config.Basic.AviWriteSleep > 0)
                        {
                            Thread.Sleep(CGlobal.Config.Basic.AviWriteSleep);
                        }
                        _AviWriteHandShake = 0;
                    }
                    if (_WriteThreadFlag)
                    {
                        // Reset only while running, so the Set from Release is not cleared before
                        // the wait below sees it.
                        _WriteEvent.Reset();
                    }
                    // The one-second timeout rechecks the queue even if an Add's Set landed
                    // between the empty-queue check and the Reset above and was lost.
                    _WriteEvent.WaitOne(1000);
                }
            }
            catch (Exception ex)
            {
                // Any exception escaping the loop ends the thread after logging and a one-second
                // pause; nothing here restarts it.
                CLog.WriteLine(CLog.LogType.Execption, "CAviWriteMgr->WriteProc:{0}", ex.Message);
                Thread.Sleep(1000);
            }
            // On exit the flag reports the thread as stopped and every unwritten package is
            // discarded; Init must run again to resume writing.
            _WriteThreadFlag = false;
            lock (_WriteQueueLock)
            {
                _WriteQueue.Clear();
            }
        }
        /// <summary>
        /// 写入文件
        /// </summary>
        /// <returns></returns>
        //未检查磁盘满
        private static WriteErrCode WriteToFile(DataPackage dp)
        {
            CNVRDB.DBErrCode dbErr = CNVRDB.DBErrCode.OK;
            CAvi.AVIErrCodes aviErr = CAvi.AVIErrCodes.AVIERR_OK;
            WriteErrCode result = WriteErrCode.OK;
            CAviWrite avi = null;

            // RecNo 0 is rejected before any database or file access, and WriteProc then removes
            // the package.
            if (dp.RecNo == 0)
            {
                return WriteErrCode.FAULT;
            }
            TxStruct.DBFileInfo fi = new TxStruct.DBFileInfo();
            try
            {
                avi = new CAviWrite();
                bool hddfull = false;
                // Fills fi with the record chosen for this recording, including path, status, used
                // space and drive, all read below.
                dbErr = CNVRDB.GetWriteFile(dp.RecNo, dp.mac, dp.CameraName, ref fi, ref hddfull);
                if (dbErr == CNVRDB.DBErrCode.OK)
                {
                    //文件名为空的时候，删除记录，返回
                    if (fi.FullFileName == null)
                    {
                        CNVRDB.DeleteFile(fi);
                        return WriteErrCode.FAULT;
                    }
                    //抽除录像集卡移动硬盘记录器的混合录像功能后，出现了路径存在，查询到的文件已经删除的情况，这种情况，返回换文件
                    if (fi.Status != TxEnum.FileStatus.New
                        && fi.Status != TxEnum.FileStatus.Recycle
                        && !File.Exists(fi.FullFileName))
                    {
                        CNVRDB.DeleteFile(fi);
                        return WriteErrCode.ChangeFile;
                    }
                    //已检查，审查过的文件不会再次写入
                    if (dbErr == CNVRDB.DBErrCode.OK && CNVRDB.GetFileErrorNum(fi.SerialNumber, fi.FileName) >= 3)
                    {
                        MarkBadFile(fi);
                        return WriteErrCode.ChangeFile;
                    }

                    // Used files are reopened and appended to from their current stream length;
                    // New and Recycle files are opened in create mode and writing starts at index
                    // 0.
                    switch(fi.Status)
                    {
                        case TxEnum.FileStatus.Used:
                            if (avi.Open(fi.FullFileName, CAviWrite.OpenType.Write))
                            {
                                // A zero stream handle after a successful Open is treated like a
                                // failed open, and the file's error count in the database is
                                // raised by one first.
                                if (avi.ptrVideoStream == IntPtr.Zero)
                                {
                                    CNVRDB.FileErrorIncrease(fi.SerialNumber, fi.FileName, 1);
                                    CLog.WriteLine(CLog.LogType.Error, "CAviWriteMgr.WriteToFile, status = Used, VideoStream = 0");
                                    OpenException(fi);
                                    return WriteErrCode.OpenException;
                                }
                            }
                            else
                            {
                                CLog.WriteLine(CLog.LogType.Error, "CAviWriteMgr.WriteToFile, status = Used, Open Failed");
                                OpenException(fi);
                                return WriteErrCode.OpenException;
                            }
                            // Appending continues at the existing sample count, e.g. a file
                            // holding 500 frames gets its next frame at index 500.
                            fi.AviFrameIndex = avi.VideoStreamLength;
                            break;
                        case TxEnum.FileStatus.New:
                            if (avi.Open(fi.FullFileName, CAviWrite.OpenType.Create))
                            {
                                fi.AviFrameIndex = 0;
                            }
                            else
                            {
                                CLog.WriteLine(CLog.LogType.Error, "CAviWriteMgr.WriteToFile, status = New, Open Failed");
                                OpenException(fi);
                                return WriteErrCode.OpenException;
                            }
                            break;
                        case TxEnum.FileStatus.Recycle:
                            if (avi.Open(fi.FullFileName, CAviWrite.OpenType.Create))
                            {
                                fi.AviFrameIndex = 0;
                            }
                            else
                            {
                                CLog.WriteLine(CLog.LogType.Error, "CAviWriteMgr.WriteToFile, status = Recycle, Open Failed");
                                OpenException(fi);
                                return WriteErrCode.OpenException;
                            }
                            break;
                    }
                }
                else
                {
                    CLog.WriteLine(CLog.LogType.Warring, "CAvi::WriteToFile Error! Can't get write file");
                    return WriteErrCode.NoFile;
                }

                if (aviErr == CAvi.AVIErrCodes.AVIERR_OK)
                {
                    // Among online drives not marked Bad, only the one holding this file gets Work
                    // set; the others have it cleared.
                    for (int i = 0; i < CGlobal.HDDs.Count; i++)
                    {
                        TxStruct.HDDInfo hdd = CGlobal.HDDs[i];
                        if (hdd.Online && hdd.Status != TxEnum.HDStatus.Bad)
                        {
                            hdd.Work = (hdd.Driver == fi.Driver);
                        }
                    }
                    // A frame is dequeued only after it is written or deliberately dropped, so
                    // when the loop breaks for a full file the unwritten frame and those after it
                    // stay in dp for the next file.
                    while (dp.FrameQueue.Count > 0)
                    {
                        CNVRRecChannel.FramePackage frame = dp.FrameQueue.Peek();
                        Byte[] frameBuf = frame.Data;
                        if (frameBuf != null)
                        {
                            // Frames larger than MAX_BITRATE_SIZE are dropped and logged, not
                            // written.
                            if (frameBuf.Length <= CGlobal.MAX_BITRATE_SIZE)
                            {
                                // Each frame is charged its length plus 24 bytes against
                                // BaseFileSize, and the total is kept even: with UseSpace 1000 and
                                // a 99-byte frame, 1000 + 99 + 24 = 1123, which if it fits is then
                                // rounded up to 1124.
                                if (fi.UseSpace + frameBuf.Length + 24 <= CGlobal.Config.BaseFileSize)
                                {
                                    CStatistics.HDDWriteFlowIncrease(frameBuf.Length+24);
                                    // Save the stream data to the stream.
                                    if (frame.IsKeyFrame)
                                    {
                                        // Writes one sample at index AviFrameIndex; key frames
                                        // carry AVIIF_KEYFRAME, others no flags.
                                        aviErr = CAvi.AVIStreamWrite(avi.ptrVideoStream, fi.AviFrameIndex, 1,frameBuf,
                                            frameBuf.Length, CAvi.SampleFlags.AVIIF_KEYFRAME, 0, 0);
                                    }
                                    else
                                    {
                                        aviErr = CAvi.AVIStreamWrite(avi.ptrVideoStream, fi.AviFrameIndex, 1, frameBuf,
                                            frameBuf.Length, 0, 0, 0);
                                    }
                                    if (aviErr == CAvi.AVIErrCodes.AVIERR_OK)
                                    {
                                        fi.UseSpace += frameBuf.Length+24;
                                        if (fi.UseSpace % 2 > 0)
                                        {
                                            fi.UseSpace = fi.UseSpace + 1;
                                        }
                                        // The first frame of a file sets its StartTime and
                                        // triggers CreateSymlink; every later frame moves EndTime
                                        // forward.
                                        if (fi.AviFrameIndex == 0)
                                        {
                                            fi.StartTime = frame.UTCTime;
                                            CNVRRecord.CreateSymlink(fi);
                                        }
                                        else
                                        {
                                            fi.EndTime = frame.UTCTime;
                                        }
                                        // MasterTime and SlaveTime record the first key frame seen
                                        // of each stream type; 0 means none seen yet.
                                        if (fi.MasterTime == 0 && frame.IsKeyFrame && frame.FrameType == CNVRRecChannel.enumFrameType.MasterStrm)
                                        {
                                            fi.MasterTime = frame.UTCTime;
                                        }
                                        if (fi.SlaveTime == 0 && frame.IsKeyFrame && frame.FrameType == CNVRRecChannel.enumFrameType.SlaveStrm)
                                        {
                                            fi.SlaveTime = frame.UTCTime;
                                        }
                                        // Status Used makes the next package reopen this file in
                                        // append mode.
                                        fi.Status = TxEnum.FileStatus.Used;
                                        fi.AviFrameIndex++;
                                    }
                                    else
                                    {
                                        // On a failed write the rest of the batch is discarded and
                                        // FAULT is returned, so WriteProc removes the package; the
                                        // file is renamed and its record deleted only when the
                                        // drive name is one character.
                                        fi.Status = TxEnum.FileStatus.Bad;
                                        CLog.WriteLine(CLog.LogType.Error, "[AviWrite] WriteToFile Error");
                                        if (fi.Driver.Length == 1)
                                        {
                                            MarkBadFile(fi);
                                            CGlobal.ExceptionIncrease(fi.Driver);
                                        }
                                        dp.FrameQueue.Clear();
                                        result = WriteErrCode.FAULT;
                                        _AviWriteErrorCount++;
                                        break;
                                    }
                                    dp.FrameQueue.Dequeue();
                                }
                                else
                                {
                                    // Status Full with ChangeFile leaves the current frame queued
                                    // and makes WriteProc retry the package with another file.
                                    fi.Status = TxEnum.FileStatus.Full;
                                    result = WriteErrCode.ChangeFile;
                                    break;
                                }
                                // Caps a file at 70000 frames, 2800 seconds at the 25 frames per
                                // second set in CreateStream; reaching it also marks the whole
                                // drive Full.
                                if (fi.AviFrameIndex >= 70000)
                                {
                                    fi.Status = TxEnum.FileStatus.Full;
                                    result = WriteErrCode.ChangeFile;
                                    CGlobal.SetHDStatus(fi.Driver, TxEnum.HDStatus.Full);
                                    break;
                                }
                            }
                            else
                            {
                                dp.FrameQueue.Dequeue();
                                CLog.WriteLine(CLog.LogType.Execption, "WriteToFile Error frameBuf.Length({0}) >  MAX_CBR_SIZE RecNo={1} , File={2}", frameBuf.Length, dp.RecNo, fi.FullFileName);
                            }
                        }
                        else
                        {
                            dp.FrameQueue.Dequeue();
                        }
                    }
                    // The record is updated after every loop exit, failures included, so the
                    // stored status is Used, Full or Bad as set above; SqlText doubles quotes in
                    // the text values.
                    fi.OpenFlag = false;
                    string sqlWrite = "Update T_file Set";
                    sqlWrite += " UseSpace=" + fi.UseSpace.ToString();
                    sqlWrite += ",Status=" + Convert.ToInt16(fi.Status).ToString();
                    sqlWrite += ",StartTime=" + fi.StartTime.ToString();
                    sqlWrite += ",EndTime=" + fi.EndTime.ToString();
                    sqlWrite += ",Open=0";
                    sqlWrite += ",RecNo=" + dp.RecNo.ToString();
                    sqlWrite += ",MAC='" + SqlText(dp.mac) + "'";
                    sqlWrite += " where SN=" + fi.SerialNumber.ToString() + " and FileName='" + SqlText(fi.FileName) + "'";
                    CNVRDB.ExecuteNonQuery(sqlWrite);
                    if (avi != null)
                    {
                        // Close releases the stream, the file and the AVIFile init; Dispose then
                        // calls Close again, which does nothing because the handles are zero and
                        // the count is back to 0.
                        avi.Close();
                        avi.Dispose();
                    }
                }
            }
            catch (Exception ex)
            {
                // Any exception, including one from the rename helpers, closes the AVI, and for a
                // one-character drive renames the file and counts an error before returning FAULT.
                CLog.WriteLine(CLog.LogType.Error, "[AviWrite] WriteToFile Error msg = {0}", ex.Message);
                if (avi != null)
                {
                    avi.Close();
                    avi.Dispose();
                }
                if (fi.Driver.Length == 1)
                {
                    MarkBadFile(fi);
                    _AviWriteErrorCount++;
                }
                return WriteErrCode.FAULT;
            }
            return result;
        }
        /// <summary>
        /// Renames the file to the upper-cased path with .AVI replaced by .BAD, e.g. d:\rec\a.avi
        /// becomes D:\REC\A.BAD, then removes its record through CNVRDB; an existing target is
        /// deleted first because File.Move throws when the destination exists.
        /// </summary>
        private static void OpenException(TxStruct.DBFileInfo fi)
        {
            string fullBadFile = fi.FullFileName.ToUpper().Replace(".AVI", ".BAD");
            if (File.Exists(fullBadFile))
            {
                File.Delete(fullBadFile);
            }
            File.Move(fi.FullFileName, fullBadFile);
            CNVRDB.DeleteFile(fi);
            CLog.WriteLine(CLog.LogType.Error, "[AviWrite] Open Exception , File [{0}] mark to bad", fi.FullFileName);
        }
        /// <summary>
        /// Same rename as OpenException but with a lower-case .bad extension (d:\rec\a.avi becomes
        /// D:\REC\A.bad), and the T_file row is deleted by SN and FileName with direct SQL.
        /// </summary>
        private static void MarkBadFile(TxStruct.DBFileInfo fi)
        {
            string fullBadFile = fi.FullFileName.ToUpper().Replace(".AVI", ".bad");
            if (File.Exists(fullBadFile))
            {
                File.Delete(fullBadFile);
            }
            File.Move(fi.FullFileName, fullBadFile);
            string sqlWrite = "delete from T_file";
            sqlWrite += " where SN=" + fi.SerialNumber.ToString() + " and FileName='" + SqlText(fi.FileName) + "'";
            CNVRDB.ExecuteNonQuery(sqlWrite);
        }

        private static string SqlText(string value)
        {
            // Doubles single quotes for SQL string literals, e.g. O'Neil becomes O''Neil; null
            // stays null and concatenates as an empty string.
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// Reads the second 32-bit little-endian value of the file, which in a RIFF file is the
        /// chunk size following the 8-byte RIFF header.
        /// </summary>
        private int GetAviFileLength(string strFileName)
        {
            FileStream fs_avi = new FileStream(strFileName, FileMode.Open, FileAccess.Read);
            BinaryReader br_avi = new BinaryReader(fs_avi);
            br_avi.ReadInt32();
            int riffSize = br_avi.ReadInt32();
            br_avi.Close();
            fs_avi.Close();

            return riffSize;

        }

        /// <summary>
        /// Sequential layout with Pack = 1 marshals the fields back to back in declaration order,
        /// with no padding between them.
        /// </summary>
        [Serializable]
        [StructLayout(LayoutKind.Sequential, Pack = 1)]
        public struct AviFrameIndex
        {
             public CNVRRecChannel.enumFrameType StreamType; //帧类型
             public int Time;//录像系统初始化后UTC1970秒计时
             public int Index;//AVI文件序号
             public bool IFrame;//关键帧标志
        };
    }
}
