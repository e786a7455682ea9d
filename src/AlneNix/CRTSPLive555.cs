/*
 * Receives a live RTSP stream through CRTSPClient and republishes it as H.264 frames and G.711
 * audio blocks through events. Connect creates the client and hooks its three events. The SDP
 * callback picks up SPS/PPS for video and the codec for PCMU/PCMA audio. The RTP callback then
 * routes each packet, by subsession id, to the audio handler or the video path. RTSP result codes
 * drive the login and disconnect events. _syncObj guards the two MemoryStreams, which Dispose
 * nulls, so each handler that uses them returns once they are gone.
 */
using System;
using System.IO;
using System.Net.Sockets;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Security.Cryptography;
using System.Drawing;
using libTools;

using libRTSPClient;
using TxStruct;
using static TxEnum;

namespace AlneNix
{
    public class CRTSPLive555 : IDisposable
    {
        public CRTSPInfo rtspInfo;
        private CRTSPClient _rtsp;
        public event EH_AudioFrameCompleted OnAudioFrameCompleted;
        public event EH_RtspDisconnected OnRtspDisconnected;
        public event EH_RtspLogin OnRtspLogin;
        public event EH_VideoFrameCompleted OnOnVideoFrameCompleted;

        private decimal _frameRate = 5m;

        private int _RecNo;

        private string _mac;

        /// <summary>
        /// Subsession ids of audio streams accepted in the SDP callback, each mapped to its RTP
        /// handler; packets with any other id go to the video path. Each id is added once and never
        /// removed here.
        /// </summary>
        private Dictionary<IntPtr, CRTSPClient.RTPEventDelegate> _audioRTPHandlers = new Dictionary<IntPtr, CRTSPClient.RTPEventDelegate>();
        public int RecNo { get => _RecNo; set => _RecNo = value; }
        public string mac { get => _mac; set => _mac = value; }
        public decimal frameRate { get => _frameRate; set => _frameRate = value; }

        private int _videoWidth;
        private int _videoHeight;
        private bool _Connected;
        private string _URL = "";
        public int videoWidth
        {
            get { return _videoWidth; }
            set { _videoWidth = value; }
        }

        public int videoHeight
        {
            get { return _videoHeight; }
            set { _videoHeight = value; }
        }
        public bool Connected
        {
            get { return _Connected; }
            set { _Connected = value; }
        }

        public string URL
        {
            get { return _URL; }
            set { _URL = value; }
        }

        public CRTSPLive555(string mac,int recno)
        {
            _mac = mac;
            _RecNo = recno;
        }

        /// <summary>
        /// Raw SPS and PPS from the SDP, without a start code. Until both are set, video packets
        /// are dropped.
        /// </summary>
        private byte[] _sps;
        private byte[] _pps;
        /// <summary>
        /// Accumulates G.711 bytes until a block is emitted.
        /// </summary>
        private MemoryStream _msAudio = new MemoryStream();
        /// <summary>
        /// Scratch buffer for building start-code-framed H.264, shared by GetFramesize and the
        /// keyframe path.
        /// </summary>
        private MemoryStream _msFrame = new MemoryStream();
        private object _syncObj = new object();
        /// <summary>
        /// Codec reported with each audio block; PCMU until the SDP names another.
        /// </summary>
        private RecAudioCodec _audioCodec = RecAudioCodec.PCMU;
        private void _rtsp_SDPEvent(CRTSPClient sender, SDPEventArgs e)
        {
            if (e.MediumName == "video")
            {
                // The parameter sets must be present and hold at least two comma-separated parts,
                // or the video subsession is left without Receive set.
                if (string.IsNullOrEmpty(e.SpropParameterSets)) return;
                if (!e.SpropParameterSets.Contains(",")) return;

                // Part 0 is the SPS and part 1 the PPS, both Base64. Parts past the second are
                // ignored, and invalid Base64 throws FormatException.
                _sps = Convert.FromBase64String(e.SpropParameterSets.Split(",".ToCharArray())[0]);
                _pps = Convert.FromBase64String(e.SpropParameterSets.Split(",".ToCharArray())[1]);
                // Decoding the parameter sets alone fills videoWidth and videoHeight before any
                // frame arrives.
                GetFramesize();
                e.Receive = true;
            }
            else if (e.MediumName == "audio")
            {
                switch (e.CodecName)
                {
                    case "PCMU":
                        _audioCodec = RecAudioCodec.PCMU;
                        break;
                    case "PCMA":
                        _audioCodec = RecAudioCodec.PCMA;
                        break;
                    // Other audio codecs return before Receive is set or a handler is added.
                    default:
                        return;
                }

                e.Receive = true;

                if (_audioRTPHandlers.ContainsKey(e.Subsession_id) == false)
                    _audioRTPHandlers.Add(
                        e.Subsession_id,
                        RTPEvent_G711);
                }
        }

        public delegate void EH_AudioFrameCompleted(CRTSPLive555 sender, byte[] buf, RecAudioCodec AudioCodec);
        private uint _lastAudioTimeStamp;

        /// <summary>
        /// Appends each packet to _msAudio. When BitConverterEx.ToTime_T(DateTime.Now) returns a
        /// value different from the previous packet's, it emits the whole buffer, including this
        /// packet, and then empties it. The first packet only records the value, since
        /// _lastAudioTimeStamp starts at 0. The buffer is copied inside the lock, so the event gets
        /// its own array.
        /// </summary>
        private void RTPEvent_G711(CRTSPClient sender, RTPEventArgs e)
        {
            byte[] buf = null;
            lock (_syncObj)
            {
                if (_msAudio == null) return;

                byte[] b = new byte[e.length];
                Marshal.Copy(e.data, b, 0, b.Length);
                _msAudio.Write(b, 0, b.Length);
                buf = _msAudio.ToArray();
            }

            uint ts = BitConverterEx.ToTime_T(DateTime.Now);

            if (_lastAudioTimeStamp != 0 && _lastAudioTimeStamp != ts)
            {
                if (OnAudioFrameCompleted != null)
                    OnAudioFrameCompleted(this, buf, _audioCodec);
                _msAudio.SetLength(0);
            }
            _lastAudioTimeStamp = ts;
        }

        public delegate void EH_RtspDisconnected(CRTSPLive555 sender);
        public delegate void EH_RtspLogin(CRTSPLive555 sender,bool LoginOK);
        /// <summary>
        /// A result code of 0 or 200 counts as success and makes _Connected true, so a login result
        /// is reported until a login succeeds. A failure after that is reported as a disconnect.
        /// </summary>
        private void _rtsp_RTSPEvent(CRTSPClient sender, RTSPEventArgs e)
        {
            if (e.result_code == 0 || e.result_code == 200)
            {
                if (_Connected == false && OnRtspLogin != null)
                    OnRtspLogin(this, true);
                _Connected = true;
            }
            else
            {
                if (_Connected == true && OnRtspDisconnected != null)
                    OnRtspDisconnected(this);
                else if (OnRtspLogin != null) OnRtspLogin(this, false);
            }
        }

        /// <summary>
        /// Probes the stream size by decoding only the parameter sets into a template 24-bit
        /// 320x240 BMP.
        /// </summary>
        private void GetFramesize()
        {
            CH264 h264 = new CH264();
            IntPtr intPtrFrame = IntPtr.Zero;
            GCHandle gcFrame;
            GCHandle gcBmp;
            Bitmap bitmap;
            MemoryStream ms;
            byte[] bmpBytes;
            IntPtr biout;
            IntPtr dataout;

            lock (_syncObj)
            {
                if (_msFrame == null) return;
                if (h264.Open())
                {
                    _msFrame.SetLength(0);
                    // Annex B layout: 00 00 00 01, SPS, 00 00 00 01, PPS.
                    _msFrame.Write(new byte[] { 0x00, 0x00, 0x00, 0x01 }, 0, 4);
                    _msFrame.Write(_sps, 0, _sps.Length);
                    _msFrame.Write(new byte[] { 0x00, 0x00, 0x00, 0x01 }, 0, 4);
                    _msFrame.Write(_pps, 0, _pps.Length);
                    byte[] buf = _msFrame.ToArray();
                    gcFrame = GCHandle.Alloc(buf, GCHandleType.Pinned);
                    // Both branches rebuild the same pinned address, read as 64 or 32 bits to
                    // match the process.
                    if (IntPtr.Size == 8)
                        intPtrFrame = new IntPtr(gcFrame.AddrOfPinnedObject().ToInt64());
                    else
                        intPtrFrame = new IntPtr(gcFrame.AddrOfPinnedObject().ToInt32());

                    bitmap = new Bitmap(320, 240, System.Drawing.Imaging.PixelFormat.Format24bppRgb);
                    ms = new MemoryStream();
                    bitmap.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp);
                    bmpBytes = ms.ToArray();
                    gcBmp = GCHandle.Alloc(bmpBytes, GCHandleType.Pinned);
                    // A BMP file starts with a 14-byte file header, so offset 14 is the 40-byte
                    // BITMAPINFOHEADER and offset 54 is the pixel data. The capacity passed is 320
                    // x 3 x 240 = 230400 bytes, since rows of 960 bytes need no padding.
                    biout = Marshal.UnsafeAddrOfPinnedArrayElement(bmpBytes, 14);
                    dataout = Marshal.UnsafeAddrOfPinnedArrayElement(bmpBytes, 54);
                    ms.Dispose();
                    // The decode result is not checked. If the decoder leaves the header
                    // untouched, the reads below return the template's 320 and 240.
                    h264.Decode(intPtrFrame, buf.Length, biout, dataout, bmpBytes.Length - 54, 0, false);
                    _videoWidth = Marshal.ReadInt32(biout, 4);//4~7 biWidth
                    _videoHeight = Marshal.ReadInt32(biout, 8);//8~11 biHeight
                    bitmap.Dispose();
                    h264.Close();
                    gcFrame.Free();
                    gcBmp.Free();
                }
            }
        }
        public delegate void EH_VideoFrameCompleted(CRTSPLive555 sender, byte[] buf, RecVideoCodec VideoCodec, bool IFrame);

        private void _rtsp_RTPEvent(CRTSPClient sender, RTPEventArgs e)
        {
            // Audio subsessions registered in the SDP callback are handled there and never reach
            // the video path.
            if (_audioRTPHandlers.ContainsKey(e.Subsession_id))
            {
                _audioRTPHandlers[e.Subsession_id](sender, e);
                return;
            }

            if (e.length > 0)
            {
                // Connect sets preHeader to the 4-byte start code, and byte 4, just after it, is
                // read as the H.264 NAL header; its low five bits give the NAL type.
                byte type = Marshal.ReadByte(e.data, 4);
                if (_sps != null && _pps != null)
                {
                    byte[] b;
                    switch (type & 0x1f)
                    {
                        // Type 5 is an IDR slice, so SPS and PPS are put in front of it and each
                        // keyframe decodes on its own. A packet of N bytes becomes 4 + SPS + 4 +
                        // PPS + N bytes, the packet keeping its own start code.
                        case 0x05:
                            lock (_syncObj)
                            {
                                if (_msFrame == null) return;
                                _msFrame.SetLength(0);
                                b = new byte[e.length];
                                Marshal.Copy(e.data, b, 0, b.Length);
                                _msFrame.Write(new byte[] { 0x00, 0x00, 0x00, 0x01 }, 0, 4);
                                _msFrame.Write(_sps, 0, _sps.Length);
                                _msFrame.Write(new byte[] { 0x00, 0x00, 0x00, 0x01 }, 0, 4);
                                _msFrame.Write(_pps, 0, _pps.Length);
                                _msFrame.Write(b, 0, b.Length);
                                b = _msFrame.ToArray();
                            }
                            if (OnOnVideoFrameCompleted != null)
                                OnOnVideoFrameCompleted(this, b, RecVideoCodec.H264,true);
                            break;
                        // Type 1, a non-IDR slice, is copied and passed on unchanged. All other
                        // NAL types, including SPS and PPS sent in-band, are dropped.
                        case 0x01:
                            b = new byte[e.length];
                            Marshal.Copy(e.data, b, 0, b.Length);
                            if (OnOnVideoFrameCompleted != null)
                                OnOnVideoFrameCompleted(this, b, RecVideoCodec.H264,false);
                            break;
                            
                    }
                }
            }
        }

        /// <summary>
        /// Handlers are attached before Open so the SDP and RTSP callbacks that Open can trigger
        /// are caught.
        /// </summary>
        public void Connect(string url, string uid, string pwd, bool keepalive, bool interleave)
        {
            _URL = url;
            _rtsp = new CRTSPClient();
            _rtsp.RTPEvent += _rtsp_RTPEvent;
            _rtsp.RTSPEvent += _rtsp_RTSPEvent;
            _rtsp.SDPEvent += _rtsp_SDPEvent;

            CRTSPClient.CClientInfo info = new CRTSPClient.CClientInfo();
            info.preHeader = new byte[] { 0x00, 0x00, 0x00, 0x01 };
            info.url = url;
            info.username = uid;
            info.password = pwd;
            info.tcpInterleaved = interleave;
            _rtsp.Open(info);
        }

        /// <summary>
        /// Handlers are detached before Close, so nothing raised during Close reaches this object.
        /// Clearing _Connected makes the next successful RTSP result raise OnRtspLogin again.
        /// </summary>
        public void Disconnect()
        {
            if (_rtsp != null)
            {
                _rtsp.RTPEvent -= _rtsp_RTPEvent;
                _rtsp.RTSPEvent -= _rtsp_RTSPEvent;
                _rtsp.SDPEvent -= _rtsp_SDPEvent;
                _rtsp.Close();
            }
            _rtsp = null;
            _Connected = false;
        }

        #region "IDisposable"

        private bool _disposed = false;
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        private void Dispose(bool disposing)
        {
            if (!this._disposed)
            {
                // Only an explicit Dispose tears down the client and streams; the finalizer path
                // just marks the object disposed.
                if (disposing)
                {
                    Disconnect();
                    lock (_syncObj)
                    {
                        if (_msFrame != null)
                        {
                            _msFrame.Dispose();
                            // Nulling the streams under _syncObj makes the audio handler,
                            // GetFramesize and the keyframe path return instead of writing to a
                            // disposed stream.
                            _msFrame = null;
                        }
                        if (_msAudio != null)
                        {
                            _msAudio.Dispose();
                            _msAudio = null;
                        }
                    }
                }
                this._disposed = true;
            }
        }

        ~CRTSPLive555()
        {
            Dispose(false);
        }

        #endregion "IDisposable"

    }
}
