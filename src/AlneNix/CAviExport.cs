/*
 * Writes a camera recording to an AVI file through the CAvi wrappers and can re-encode it
 * afterwards. The constructor deletes any old file of the same name and works out how much disk
 * space may be used. Open creates the file with three streams: H.264 video, 8 kHz 16-bit mono PCM
 * audio, and a text stream of captions. Write sends each FramePackage either to the video stream,
 * with a matching caption, or through an audio decoder into the audio stream. Close releases the
 * native handles. When isSpot is set, Close also re-encodes the file with ffmpeg.exe and copies
 * the caption stream back into the result through CopyTextStream.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using TxAudioLib;
using TxStruct;

namespace AlneNix
{
    /// <summary>
    /// Owns one AVI file and its three stream handles from Open until Close. Video and caption
    /// samples share _FrameIndex. Audio samples use their own counter, _AudioIndex.
    /// </summary>
    public class CAviExport : IDisposable
    {
        /// <summary>
        /// When true at Close, the finished file goes through the ffmpeg re-encode step. Open
        /// resets it to false, so callers must set it after Open.
        /// </summary>
        public bool isSpot;
        /// <summary>
        /// AVI 文件句柄
        /// </summary>
        private IntPtr _pAviFile = IntPtr.Zero;
        /// <summary>
        /// 主图像流(从文件名生成)
        /// </summary>
        private IntPtr _pVideoStream = IntPtr.Zero;
        /// <summary>
        /// 主音频流(从文件名生成)
        /// </summary>
        private IntPtr _pAudioStream = IntPtr.Zero;
        /// <summary>
        /// 文本流(输出时间和相机名称)
        /// </summary>
        private IntPtr _pTextStream = IntPtr.Zero;
        /// <summary>
        /// 文件名
        /// </summary>
        private string _FileName;
        /// <summary>
        /// 是否已打开
        /// </summary>
        private bool _IsOpen;
        /// <summary>
        /// 结束时间
        /// </summary>
        private int _EndTime;
        /// <summary>
        /// 允许输出文件的空间大小
        /// </summary>
        private long _AviExportAllowSpace;
        /// <summary>
        /// 已经使用空间的大小
        /// </summary>
        private long _UseSpace;
        /// <summary>
        /// 视频帧序号
        /// </summary>
        private int _FrameIndex;
        /// <summary>
        /// 音频帧序号
        /// </summary>
        private int _AudioIndex;

        /// <summary>
        /// Set on the first Dispose(bool) call, so later calls do nothing.
        /// </summary>
        private bool _disposed;
        /// <summary>
        /// Makes Close run only once per Open. Open clears it again.
        /// </summary>
        private bool _closed;
        /// <summary>
        /// Latches true at the first key frame Write sees. It stays true for the life of the
        /// object, so frames are dropped only before that first key frame.
        /// </summary>
        private bool _bFindIFrame;
        /// <summary>
        /// AVI 文件句柄
        /// </summary>
        public IntPtr ptrAviFile
        {
            get { return _pAviFile; }
        }

        /// <summary>
        /// 主图像流(从文件名生成)
        /// </summary>
        public IntPtr ptrVideoStream
        {
            get { return _pVideoStream; }
        }

        /// <summary>
        /// 主音频流(从文件名生成)
        /// </summary>
        public IntPtr pAudioStream
        {
            get { return _pAudioStream; }
        }

        /// <summary>
        /// 文本流
        /// </summary>
        public IntPtr ptrTextStream
        {
            get { return _pTextStream; }
        }

        /// <summary>
        /// 文件名
        /// </summary>
        public string FileName
        {
            get { return _FileName; }
        }

        /// <summary>
        /// 是否已打开
        /// </summary>
        public bool IsOpen
        {
            get { return _IsOpen; }
        }

        /// <summary>
        /// 结束时间
        /// </summary>
        public int EndTime
        {
            get { return _EndTime; }
        }

        /// <summary>
        /// 允许输出文件的空间大小
        /// </summary>
        public long AviExportAllowSpace
        {
            get { return _AviExportAllowSpace; }
            set { _AviExportAllowSpace = value; }
        }

        /// <summary>
        /// 已经使用空间的大小
        /// </summary>
        public long UseSpace
        {
            get { return _UseSpace; }
            set { _UseSpace = value; }
        }

        /// <summary>
        /// 音频解码
        /// </summary>
        private CAdpcm _adpcm = new CAdpcm(16);
        /// <summary>
        /// Keeps every handle and the buffer used by the static copy in one object. CopyTextStream
        /// can return early at any step, and Free then releases whatever was actually opened.
        /// </summary>
        private class CCopyArgs
         {
            public string file_src;
            public string file_dst;
            public IntPtr pFile_src;
            public IntPtr pFile_dst;
            public IntPtr pStream_src;
            public IntPtr pStream_dst;
            public IntPtr ptrBuf;
            public CCopyArgs(string srcFile, string dstFile)
            {
                file_src = srcFile;
                file_dst = dstFile;
            }
            /// <summary>
            /// Releases the destination before the source, and the buffer last. Each handle is
            /// zeroed, so a second Free does nothing.
            /// </summary>
            public void Free()
            {
                CloseFile(ref pFile_dst, ref pStream_dst);
                CloseFile(ref pFile_src, ref pStream_src);
                if (ptrBuf != System.IntPtr.Zero)
                {
                    Marshal.FreeHGlobal(ptrBuf);
                    ptrBuf = IntPtr.Zero;
                }
            }
            /// <summary>
            /// Releases the stream before the file that owns it. A zero handle is skipped, so a
            /// half-opened pair is also handled.
            /// </summary>
            private void CloseFile(ref IntPtr pFile, ref IntPtr pStream)
            {
                if (pStream != System.IntPtr.Zero)
                {
                    CAvi.AVIStreamRelease(pStream);
                    pStream = IntPtr.Zero;
                }
                if (pFile != System.IntPtr.Zero)
                {
                    CAvi.AVIFileRelease(pFile);
                    pFile = IntPtr.Zero;
                }
            }
        }

        /// <summary>
        /// Only prepares state. No native handle exists until Open succeeds.
        /// </summary>
        public CAviExport(string FileName)
        {
            _FileName = FileName;

            // 删除同名文件
            if (File.Exists(_FileName))
            {
                // The old file is removed at once, before Open, so it is gone even if Open later
                // fails.
                File.Delete(_FileName);
            }

            #region 磁盘是否有足够的空间
            // 20M 用于 mp4 转换，还有日志
            DriveInfo disk = GetDriveInfo(FileName.Substring(0, 1));
            // The drive is looked up from the first character of the path, for example "D" from
            // "D:\rec\a.avi". If no ready drive matches, GetDriveInfo returns null and the allowed
            // space stays 0.
            if (disk != null)
            {
                // Keeps 20971520 bytes (20 MiB) in reserve. With 1,000,000,000 bytes free, the
                // allowed space becomes 979,028,480. Write does not update _UseSpace or check this
                // limit; both are only read and set through their properties.
                _AviExportAllowSpace = disk.AvailableFreeSpace - 20971520;
            }
            #endregion
        }
        /// <summary>
        /// 析构函数，调用 Dispose 释放资源
        /// </summary>
        public void Dispose()
        {
            // 调用 Dispose 释放资源
            Dispose(true);

            // 通知GC，该资源类型已调用
            GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Only the explicit Dispose path (disposing true) calls Close. When the finalizer runs,
        /// this only marks the object disposed.
        /// </summary>
        private void Dispose(bool disposing)
        {
            // 可以防止资源泄漏的情况调用
            if (!_disposed)
            {
                if (disposing)
                {
                    // 释放未托管资源
                    Close();
                }

                // 标记为已调用
                _disposed = true;
            }
        }
        /// <summary>
        /// 如果依旧调用析构函数自动释放资源
        /// </summary>
        ~CAviExport()
        {
            // Passes false, so no CAvi call is made from the finalizer thread.
            Dispose(false);
        }
        /// <summary>
        /// 获取磁盘信息
        /// </summary>
        /// <returns></returns>
        public DriveInfo GetDriveInfo(string id)
        {
            // Builds a root name such as "C:\", which is the form DriveInfo.Name uses for
            // comparison.
            string partition = id + @":\";

            DriveInfo[] drives = DriveInfo.GetDrives();
            try
            {
                foreach (DriveInfo drive in drives)
                {
                    // IsReady is checked before the match, so empty removable drives are skipped.
                    // Any exception while enumerating is logged, and the method then returns null.
                    if (drive.IsReady && drive.Name == partition)
                    {
                        return drive;
                    }
                }
            }
            catch (Exception ex)
            {
                CLog.WriteLine("Read DriverInfo Error {0}", ex.Message);
            }

            return null;
        }
        /// <summary>
        /// 新建文件
        /// </summary>
        /// <returns></returns>
        public CAvi.AVIErrCodes Open(string mac, int FPS, int Width, int Height)
        {
            // Clears the re-encode flag and the closed latch from any earlier session on this
            // instance.
            isSpot = false;
            _closed = false;
            CAvi.AVIErrCodes rt = CAvi.AVIErrCodes.AVIERR_OK;

            // 创建 avi 文件
            rt = CAvi.AVIFileOpen(ref _pAviFile, _FileName, CAvi.OpenModes.OF_CREATE | CAvi.OpenModes.OF_WRITE, 0);
            // Each step runs only if every earlier step returned AVIERR_OK. rt keeps the first
            // failing code. Handles created before a failure stay open until Close releases them.
            if (rt == CAvi.AVIErrCodes.AVIERR_OK)
            {
                // 创建视频流(未设置格式)
                rt = CreateVideoStreamWithoutFormat(_pAviFile, ref _pVideoStream, mac, FPS, Width, Height);
                if (rt == CAvi.AVIErrCodes.AVIERR_OK)
                {
                    // 设置图像流格式
                    rt = SetStreamFormat(_pVideoStream, Width, Height);
                    if (rt == CAvi.AVIErrCodes.AVIERR_OK)
                    {
                        // 创建音频流
                        rt = CreateAudioStream(_pAviFile, ref _pAudioStream);
                        if (rt == CAvi.AVIErrCodes.AVIERR_OK)
                        {
                            // 创建文本流
                            rt = CreateTextStream(_pAviFile, ref _pTextStream, mac, FPS, Width, Height);
                            if (rt == CAvi.AVIErrCodes.AVIERR_OK)
                            {
                                // 设置文本流格式
                                int size = sizeof(int);
                                // Uses size both as the format data and as its length. The text
                                // stream's format is therefore a single 4-byte integer whose value
                                // is 4.
                                rt = CAvi.AVIStreamSetFormat(_pTextStream, 0, ref size, 4);
                            }
                        }
                    }
                }
            }

            // IsOpen becomes true only when the file, all three streams and both formats were
            // created without error.
            if (rt == CAvi.AVIErrCodes.AVIERR_OK)
            {
                _IsOpen = true;
            }
            return rt;
        }
        /// <summary>
        /// 写入视频或音频帧
        /// </summary>
        public CAvi.AVIErrCodes Write(FramePackage frame)
        {
            // Until a key frame arrives, every frame, audio included, is skipped. The method
            // reports AVIERR_OK for those frames, so callers cannot tell a skipped frame from a
            // written one.
            if (!_bFindIFrame)
            {
                _bFindIFrame = frame.IsKeyFrame;
            }

            if (!_bFindIFrame)
            {
                return CAvi.AVIErrCodes.AVIERR_OK;
            }
            // pin the managed memory while, copy it out the data, then unpin it
            GCHandle handle = GCHandle.Alloc(frame.data, GCHandleType.Pinned);
            // The whole data array stays pinned for the write below and is unpinned after the try
            // block.
            CAvi.AVIErrCodes rt = CAvi.AVIErrCodes.AVIERR_OK;

            try
            {
                if (frame.type == TxEnum.PackageType.Video)     // 视频帧
                {
                    #region 视频帧
                    IntPtr ptr = IntPtr.Zero;
                    // Both branches yield the same address as AddrOfPinnedObject. They differ only
                    // in the integer width used to rebuild it.
                    if (IntPtr.Size == 8) // 64 bit
                    {
                        IntPtr p = handle.AddrOfPinnedObject();
                        ptr = new IntPtr(p.ToInt64());
                    }
                    else  // 32 bit
                    {
                        IntPtr p = handle.AddrOfPinnedObject();
                        ptr = new IntPtr(p.ToInt32());
                    }

                    // Each frame is written as one sample at _FrameIndex. Only key frames get
                    // AVIIF_KEYFRAME, which marks where a player can start decoding.
                    if (frame.IsKeyFrame)
                    {
                        rt = CAvi.AVIStreamWrite(_pVideoStream, _FrameIndex, 1, ptr,
                                                        frame.data.Length, CAvi.SampleFlags.AVIIF_KEYFRAME,
                                                        0, 0);
                    }
                    else
                    {
                        rt = CAvi.AVIStreamWrite(_pVideoStream, _FrameIndex, 1, ptr,
                                                        frame.data.Length, 0,
                                                        0, 0);
                    }
                    #endregion
                    // The camera name is a fixed char array padded with NUL, and the trailing NULs
                    // are cut off before the caption is built.
                    string name = (new string(frame.Tail.CameraName)).TrimEnd(new char[] { '\0' });
                    DateTime st = AlneNix.CNVRTime.TimeStampToDateTime(frame.Time);
                    DateTime dt_st = st.ToLocalTime();
                    string str_time = dt_st.ToString("yyyy-MM-dd HH:mm:ss");
                    string text = "[" + str_time + " " + name + "]";
                    // The caption, such as "[2020-01-01 12:00:00 cam1]", is encoded with the
                    // system ANSI code page. It is then resized to exactly 129 bytes: shorter text
                    // is padded with zeros and longer text is cut.
                    byte[] captionBytes = Encoding.Default.GetBytes(text);
                    Array.Resize(ref captionBytes, 129);

                    IntPtr ptr2 = IntPtr.Zero;
                    GCHandle handle2 = GCHandle.Alloc(captionBytes, GCHandleType.Pinned);
                    if (IntPtr.Size == 8) // 64 bit
                    {
                        ptr2 = new IntPtr(handle2.AddrOfPinnedObject().ToInt64());
                    }
                    else  // 32 bit
                    {
                        ptr2 = new IntPtr(handle2.AddrOfPinnedObject().ToInt32());
                    }
                    // The caption goes into the text stream at the same index as the video frame,
                    // so caption n belongs to frame n. This result replaces the video write result
                    // in rt.
                    rt = CAvi.AVIStreamWrite(_pTextStream, _FrameIndex, 1, ptr2,
                                                        captionBytes.Length, CAvi.SampleFlags.AVIIF_KEYFRAME,
                                                        0, 0);
                    handle2.Free();
                    // The counter advances only when the caption write succeeded. _EndTime keeps
                    // the raw Time of the last frame counted.
                    if (rt == CAvi.AVIErrCodes.AVIERR_OK)
                    {
                        _FrameIndex++;
                        _EndTime = frame.Time;
                    }
                }
                else if (frame.type == TxEnum.PackageType.Audio)    // 音频帧
                {
                    #region 音频帧

                    byte[] wav = null;
                    // PCM 转换
                    switch ((TxEnum.RecAudioCodec)frame.Tail.FormatMap)
                    {
                        // Only frames of exactly 2003 or 178 bytes are decoded. ADPCM frames of
                        // any other length leave wav null, and nothing is written.
                        case TxEnum.RecAudioCodec.ADPCM:
                            int nLen = frame.data.Length;
                            ushort preVal;
                            byte preIndex;

                            if (nLen == (2003) || nLen == (178))
                            {
                                // The last three bytes hold the decoder's starting state. The
                                // value bytes are swapped before BitConverter reads them, so on a
                                // little-endian machine data[nLen-3] becomes the high byte. The
                                // final byte is the step index. Only the first nLen-3 bytes are
                                // audio data.
                                preVal = BitConverter.ToUInt16(new byte[] { frame.data[nLen - 2], frame.data[nLen - 3] }, 0);
                                preIndex = frame.data[nLen - 1];

                                // A failed decode discards any partial output, so nothing is
                                // written for that frame.
                                if (_adpcm.Decode(frame.data, 0, nLen - 3, ref wav, preVal, preIndex) == false)
                                {
                                    wav = null;
                                }
                            }
                            break;
                        case TxEnum.RecAudioCodec.PCMA:
                            wav = (libAudioCodec.CPCMA.decode(frame.data));
                            break;
                        case TxEnum.RecAudioCodec.PCMU:
                            wav = (libAudioCodec.CPCMU.decode(frame.data));
                            break;
                    }
                    // 有 pcm 数据写入文件
                    if(wav!=null)
                        {
                            // The stream uses 16-bit mono samples, so a sample count is bytes
                            // divided by 2. For example, 320 bytes give 160 samples, which is 20
                            // ms at 8000 Hz. Codecs not listed in the switch leave wav null.
                            rt = CAvi.AVIStreamWrite(pAudioStream, _AudioIndex, wav.Length / 2, wav,
                                wav.Length, CAvi.SampleFlags.AVIIF_KEYFRAME,
                                0, 0);
                            if (rt == CAvi.AVIErrCodes.AVIERR_OK)
                            {
                                // Advances by the number of samples written, so the next audio
                                // frame starts right after this one in the stream.
                                _AudioIndex += wav.Length / 2;
                            }
                        }
                    #endregion
                }
            }
            catch (AccessViolationException ex)
            {
                Console.WriteLine("======AVI Export Write ==========  {0}", ex.Message);
            }
            
            // Only AccessViolationException is caught. In that case rt keeps the value it had
            // before the fault.
            handle.Free();
            
            return rt;
        }
        /// <summary>
        /// 关闭文件
        /// </summary>
        public void Close()
        {
            // The latch also stops Dispose and a direct Close from releasing the handles twice.
            if (_closed)
                return;
            _closed = true;
            _IsOpen = false;
            // The streams are released before the file handle that owns them.
            if (_pTextStream != IntPtr.Zero)
            {
                CAvi.AVIStreamRelease(_pTextStream);
                _pTextStream = IntPtr.Zero;
            }
            if (_pAudioStream != IntPtr.Zero)
            {
                CAvi.AVIStreamRelease(_pAudioStream);
                _pAudioStream = IntPtr.Zero;
            }
            if (_pVideoStream != IntPtr.Zero)
            {
                CAvi.AVIStreamRelease(_pVideoStream);
                _pVideoStream = IntPtr.Zero;
            }
            if (_pAviFile != IntPtr.Zero)
            {
                CAvi.AVIFileRelease(_pAviFile);
                _pAviFile = IntPtr.Zero;
            }
            // This runs on the first Close, whether or not a file was opened.
            CAvi.AVIFileExit();
            // The re-encode runs only for files flagged with isSpot, and only if the AVI exists on
            // disk.
            if (!isSpot)
                return;
            if (!File.Exists(_FileName))
                return;

            // The temporary output always goes next to the source as tmp.avi, and -y lets ffmpeg
            // overwrite an older one.
            string dstFile = Path.Combine(Path.GetDirectoryName(_FileName), "tmp.avi");
            // ffmpeg.exe is taken from the application folder. It applies a median smoothing
            // filter, encodes the video with libx264 in yuv420p, and copies the audio unchanged.
            ProcessStartInfo info = new ProcessStartInfo(Path.Combine(Application.StartupPath, "ffmpeg.exe"), string.Format("-y -i \"{0}\" -vf ocv=smooth:median -vcodec libx264 -pix_fmt yuv420p -acodec copy \"{1}\"", _FileName, dstFile));
            info.WindowStyle = ProcessWindowStyle.Hidden;
            using (Process prc = Process.Start(info))
            {
                prc.WaitForExit();
            }
            // A missing output counts as a failed encode. The original file is then kept as it is.
            if (!File.Exists(dstFile))
                return;
            //拷贝文字流
            CAviExport.CopyTextStream(_FileName, dstFile);
            // The original is deleted only after its captions were copied into the new file, which
            // then takes over the original name.
            File.Delete(_FileName);
            File.Move(dstFile, _FileName);


        }

        /// <summary>
        /// 创建视频流，没有设置格式
        /// </summary>
        /// <param name="pAviFile"></param>
        /// <param name="pVideoStream"></param>
        /// <returns></returns>
        private CAvi.AVIErrCodes CreateVideoStreamWithoutFormat(IntPtr pAviFile, ref IntPtr pVideoStream, string mac, int FPS, int Width, int Height)
        {
            const int Scale = 1;

            // Any MAC shorter than 12 characters is replaced by a fixed default before it is used
            // as the stream name.
            if (mac.Length < 12)
            {
                mac = "001122334455";
            }

            CAvi.AVI_STREAM_INFO psi = new CAvi.AVI_STREAM_INFO();
            psi.fccType = CAvi.StreamTypes.streamtypeVIDEO;
            psi.fccHandler = CAvi.fccCodec.H264;
            psi.dwFlags = 0;
            psi.dwCaps = 0;
            psi.wPriority = 0;
            psi.wLanguage = 0;
            psi.dwScale = Scale;
            psi.dwRate = FPS;
            psi.dwStart = 0;
            psi.dwLength = 0; // this would actually be the length of the stream/file, but we'll set that after we're done
            psi.dwInitialFrames = 0;
            psi.dwSuggestedBufferSize = 0;
            psi.dwQuality = -1;
            psi.dwSampleSize = 0; // if zero, samples can be different in size.
            psi.rcFrame.top = 0;
            psi.rcFrame.left = 0;
            psi.rcFrame.bottom = Height; // height of the video frame
            psi.rcFrame.right = Width; // width of the video frame
            psi.dwEditCount = 0;
            psi.dwFormatChangeCount = 0;
            // szName has 64 slots, one UTF-16 unit per character. A name longer than 64 characters
            // throws IndexOutOfRangeException in the loop below.
            psi.szName = new UInt16[64];
            char[] nameChars = mac.ToCharArray();
            for (int i = 0; i < nameChars.Length; i++)
            {
                psi.szName[i] = Convert.ToUInt16(nameChars[i]);
            }
            // One frame per 1/FPS second, since dwScale is 1 and dwRate is FPS. dwSampleSize 0
            // allows every frame to have a different size.
            return CAvi.AVIFileCreateStream(pAviFile, ref pVideoStream, ref psi);
        }
        /// <summary>
        /// 创建音频流
        /// </summary>
        /// <returns></returns>
        private CAvi.AVIErrCodes CreateAudioStream(IntPtr pAviFile, ref IntPtr pAudioStream)
        {
            // Fields not set here stay zero, including fccHandler and dwLength.
            CAvi.AVI_STREAM_INFO psi = new CAvi.AVI_STREAM_INFO();
            psi.fccType = CAvi.StreamTypes.streamtypeAUDIO;
            psi.dwScale = 1;
            // The rate of 8000 with dwSampleSize 2 makes each stream sample one 16-bit mono value.
            // Write's sample counts rely on this.
            psi.dwRate = 8000;
            psi.dwSuggestedBufferSize = 16000;
            psi.dwSampleSize = 2;

            CAvi.AVIErrCodes rt = CAvi.AVIFileCreateStream(pAviFile, ref pAudioStream, ref psi);

            if (rt == CAvi.AVIErrCodes.AVIERR_OK)
            {
                CAvi.PCMWAVEFORMAT pcmwf = new CAvi.PCMWAVEFORMAT();
                pcmwf.nChannels = 1;
                pcmwf.wBitsPerSample = 16;
                pcmwf.nSamplesPerSec = 8000;//每秒的样本数
                // 1 channel × 16 bits ÷ 8 = 2 bytes per block.
                pcmwf.nBlockAlign = (short)(pcmwf.nChannels * pcmwf.wBitsPerSample / 8);
                // 2 bytes × 8000 = 16000 bytes per second, the same as dwSuggestedBufferSize
                // above. wFormatTag 1 is WAVE_FORMAT_PCM.
                pcmwf.nAvgBytesPerSec = pcmwf.nBlockAlign * pcmwf.nSamplesPerSec;
                pcmwf.wFormatTag = 1;
                pcmwf.cbSize = 18;

                if (pAudioStream != IntPtr.Zero)
                {
                    // The format is set only when the stream handle is non-zero. Otherwise rt
                    // keeps the create result.
                    rt = CAvi.AVIStreamSetFormat(pAudioStream, 0, ref pcmwf, pcmwf.cbSize);
                }
            }
            return rt;
        }
        /// <summary>
        /// 创建文本流
        /// </summary>
        /// <param name="pAviFile"></param>
        /// <param name="pTextStream"></param>
        /// <param name="mac"></param>
        /// <param name="FPS"></param>
        /// <param name="Width"></param>
        /// <param name="Height"></param>
        /// <returns></returns>
        private CAvi.AVIErrCodes CreateTextStream(IntPtr pAviFile, ref IntPtr pTextStream, string mac, int FPS, int Width, int Height)
        {
            // The caption stream runs at the same rate as the video, so caption indexes line up
            // with frame indexes.
            CAvi.AVI_STREAM_INFO psi = new CAvi.AVI_STREAM_INFO();
            psi.fccType = CAvi.StreamTypes.streamtypeTEXT;
            psi.fccHandler = CAvi.fccCodec.DRAW;
            psi.dwScale = 1;
            psi.dwRate = FPS;
            psi.dwInitialFrames = 0;
            psi.dwSuggestedBufferSize = 128;
            // The caption rectangle sits in a 20-pixel band directly below the video. For a height
            // of 720 that is rows 720 to 740, across the full width.
            psi.rcFrame.top = Height; // height of the video frame
            psi.rcFrame.left = 0;
            psi.rcFrame.bottom = Height + 20;
            psi.rcFrame.right = Width; // width of the video frame

            return CAvi.AVIFileCreateStream(pAviFile, ref pTextStream, ref psi);
        }
        /// <summary>
        /// 设置图像流格式
        /// </summary>
        /// <param name="pVideoStream"></param>
        /// <param name="Width"></param>
        /// <param name="Height"></param>
        private CAvi.AVIErrCodes SetStreamFormat(IntPtr pVideoStream, int Width, int Height)
        {
            // 40 is the byte size of BITMAPINFOHEADER with no color table, and the same 40 is
            // passed as the format length.
            CAvi.BITMAPINFOHEADER bih = new CAvi.BITMAPINFOHEADER();
            bih.biBitCount = 24; // 24ビットフルカラービットマップ
            bih.biCompression = CAvi.fccCodec.H264; // H.264 codec
            bih.biWidth = Width; // ビデオフレームの幅
            bih.biHeight = Height; // ビデオフレームの高さ
            bih.biSize = 40; // The number of bytes required by the structure. This member does not include the size of the color table or the size of the color masks, if they are appended to the end of structure. See Remarks.
            // This is an uncompressed 24-bit size. For 1920×1080 it is 1920×1080×3 = 6,220,800
            // bytes.
            bih.biSizeImage = bih.biWidth * bih.biHeight * 3;
            return CAvi.AVIStreamSetFormat(pVideoStream, 0, ref bih, 40);
        }
        /// <summary>
        /// use文本流拷贝
        /// </summary>
        /// <param name="srcFile"></param>
        /// <param name="dstFile"></param>
        public static void CopyTextStream(string srcFile, string dstFile)
        {
            // Free runs after every outcome of the copy, because the private overload only returns
            // early and leaves its handles in args.
            CAviExport.CCopyArgs args = new CAviExport.CCopyArgs(srcFile, dstFile);
            CAviExport.CopyTextStream(args);
            args.Free();
        }
        /// <summary>
        /// 只拷贝文本流
        /// </summary>
        private static void CopyTextStream(CAviExport.CCopyArgs args)
        {
            // Both files are opened read/write, and the source must already hold a finished text
            // stream.
            if (CAvi.AVIFileOpen(ref args.pFile_src, args.file_src, CAvi.OpenModes.OF_READWRITE, 0) != CAvi.AVIErrCodes.AVIERR_OK)
            {
                return;
            }
            if (CAvi.AVIFileOpen(ref args.pFile_dst, args.file_dst, CAvi.OpenModes.OF_READWRITE, 0) != CAvi.AVIErrCodes.AVIERR_OK)
            {
                return;
            }
            // Takes the first text stream of the source. If there is none, nothing is copied.
            if (CAvi.AVIFileGetStream(args.pFile_src, ref args.pStream_src, (int)CAvi.StreamTypes.streamtypeTEXT, 0) != CAvi.AVIErrCodes.AVIERR_OK)
            {
                return;
            }
            int nStreamInfoSize = Marshal.SizeOf(typeof(CAvi.AVI_STREAM_INFO));
            CAvi.AVI_STREAM_INFO avi_stream_info = new CAvi.AVI_STREAM_INFO();
            if (CAvi.AVIStreamInfo(args.pStream_src, ref avi_stream_info, nStreamInfoSize) != CAvi.AVIErrCodes.AVIERR_OK)
            {
                return;
            }
            // An empty caption stream leaves the destination file unchanged.
            if (avi_stream_info.dwLength <= 0)
            {
                return;
            }
            // The destination stream is created with the source's stream header, so type, rate and
            // frame rectangle carry over.
            if (CAvi.AVIFileCreateStream(args.pFile_dst, ref args.pStream_dst, ref avi_stream_info) != CAvi.AVIErrCodes.AVIERR_OK)
            {
                return;
            }
            // A single 256-byte buffer is reused for every sample. Captions written by Write are
            // 129 bytes, which fits.
            args.ptrBuf = Marshal.AllocHGlobal(256);
            for (int i = 0; i < avi_stream_info.dwLength; i++)
            {
                int length = 0;
                int samples = 0;
                // Each caption is read as one sample, and length receives its real byte count.
                if (CAvi.AVIStreamRead(args.pStream_src, i, 1, args.ptrBuf, 256, ref length, ref samples) != CAvi.AVIErrCodes.AVIERR_OK)
                {
                    return;
                }
                // The sample is written back at the same index with only the bytes read. The first
                // failure stops the copy, and any captions already copied remain.
                if (CAvi.AVIStreamWrite(args.pStream_dst, i, 1, args.ptrBuf, length, CAvi.SampleFlags.AVIIF_KEYFRAME, 0, 0) != CAvi.AVIErrCodes.AVIERR_OK)
                {
                    return;
                }
            }
        }
    }
}
