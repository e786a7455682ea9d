/*
 * Wraps a native H.264 decoder handle and a native video renderer handle obtained through CWin32,
 * and opens, resets and closes them as a pair. Frames are decoded with Decode or Decompress into
 * caller-supplied bitmap buffers and then drawn with VideoRenderFrame. Open must succeed first,
 * although Decode reopens a missing decoder by itself. Both handles are released only by Close,
 * because the finalizer does nothing.
 */
using System;
using System.IO.Compression;
using System.Windows.Forms;
using System.Drawing;
using System.Net.Sockets;
using System.Xml.Serialization;

namespace AlneNix
{
    public class CH264
    {
        public IntPtr H264ID
        {
            get
            {
                return _H264ID;
            }
        }
        private IntPtr _H264ID = IntPtr.Zero;
        private IntPtr _RenderID = IntPtr.Zero;
        public CH264()
        {
        }
        ~CH264()
        {
        }
        /// <summary>
        /// The renderer is opened only when the decoder handle is non-zero, and the return value
        /// checks only the renderer handle, so on a first call true means both are open.
        /// </summary>
        public bool Open()
        {
            _H264ID = CWin32.H264CodecOpen();
            if (_H264ID != IntPtr.Zero)
            {
                _RenderID = CWin32.VideoRenderOpen();
            }
            return _RenderID != IntPtr.Zero;
        }
        /// <summary>
        /// If the reset throws, the decoder handle is dropped and Open is called to get fresh
        /// decoder and renderer handles.
        /// </summary>
        public void Reset()
        {
            try
            {
                if (_H264ID != IntPtr.Zero)
                {
                    CWin32.H264CodecReset(_H264ID);
                }
            }
            catch (Exception e)
            {
                CLog.WriteLine(CLog.LogType.Execption, "H264 Warring Close Exception! Message = {0}", e.Message);
                _H264ID = IntPtr.Zero;
                this.Open();
            }
        }
        /// <summary>
        /// Closes and reopens the renderer; it does nothing when no renderer is open, and leaves
        /// _RenderID zero if reopening fails.
        /// </summary>
        public void VideoRenderReset()
        {
            if (_RenderID.Equals(IntPtr.Zero))
            {
                return;
            }
            CWin32.VideoRenderClose(_RenderID);
            _RenderID = CWin32.VideoRenderOpen();
            return;
        }
        /// <summary>
        /// Returns -999 when no renderer is open, otherwise the native result; the arguments follow
        /// GDI's SetDIBitsToDevice with the renderer handle appended.
        /// </summary>
        public int VideoRenderFrame(IntPtr hWnd, int XDest, int YDest, int dwWidth, int dwHeight, int XSrc, int YSrc, uint uStartScan, uint cScanLines, IntPtr lpvBits, IntPtr BITMAPINFO, uint fuColorUse)
        {
            int ret = -999;

            if (_RenderID != IntPtr.Zero)
            {
                ret = CWin32.VideoRenderFrame(hWnd, XDest, YDest, dwWidth, dwHeight, XSrc, YSrc, uStartScan, cScanLines, lpvBits, BITMAPINFO, fuColorUse, _RenderID);
            }
            return ret;
        }
        public void GetFormat(ref byte lpbi)
        {
            CWin32.H264CodecGetFormat(_H264ID, ref lpbi);
        }
        /// <summary>
        /// Unlike Decode, this calls the decoder without checking the handle and discards its
        /// result.
        /// </summary>
        public void Decompress(IntPtr lpH264Data, int DataSize, IntPtr lpBmpInfo, IntPtr lpBmpData, int sz, int Interlace)
        {
            CWin32.H264CodecDecompress(_H264ID, lpH264Data, DataSize, lpBmpInfo, lpBmpData, sz, Interlace);
        }
        /// <summary>
        /// Each handle is zeroed after it is closed, so a second call closes nothing; if either
        /// close throws, both are zeroed anyway.
        /// </summary>
        public void Close()
        {
            try
            {
                if (_H264ID != IntPtr.Zero)
                {
                    CWin32.H264CodecClose(_H264ID);
                    _H264ID = IntPtr.Zero;
                }
                if (_RenderID != IntPtr.Zero)
                {
                    CWin32.VideoRenderClose(_RenderID);
                    _RenderID = IntPtr.Zero;
                }

            }
            catch (Exception e)
            {
                CLog.WriteLine(CLog.LogType.Execption, "H264 Warring Close Exception! Message = {0}", e.Message);
                _H264ID = IntPtr.Zero;
                _RenderID = IntPtr.Zero;
            }
        }
        /// <summary>
        /// When the decoder is closed it returns -999 without decoding, but reopens the decoder so
        /// the next frame can be decoded. A DeInterlace of 1 becomes native mode 2, and every other
        /// value becomes mode 0. NeedFilter selects the median-filtering variant. If the native
        /// call throws, the log shows -999 because ret was never assigned.
        /// </summary>
        public Int32 Decode(IntPtr ptrFrame, Int32 FrameSize, IntPtr bmpHdrPtr, IntPtr bmpDataPtr, Int32 bmpDataSize, Int32 DeInterlace, bool NeedFilter)
        {
            Int32 ret = -999;
            if (this._H264ID == IntPtr.Zero)
            {
                this._H264ID = CWin32.H264CodecOpen();
                return ret;
            }

            int Inter = 0;
            if (DeInterlace == 1) Inter = 2;

            try
            {
                if (NeedFilter == false)
                {
                    ret = CWin32.H264CodecDecompress(this._H264ID, ptrFrame, FrameSize, bmpHdrPtr, bmpDataPtr, bmpDataSize, Inter);
                }
                else
                {

                    ret = CWin32.H264CodecDecompressMedian(this._H264ID, ptrFrame, FrameSize, bmpHdrPtr, bmpDataPtr, bmpDataSize, Inter);
                }

            }
            catch (Exception)
            {
                CLog.WriteLine("Decode Fault! Return Code = {0}", ret);
            }
            return ret;
        }
        /// <summary>
        /// Only widths 352 and 720 get a cropped rectangle, and for them h is ignored: w 720 gives
        /// x 40, width 640 and height 480. Any other width returns the full w by h frame at the
        /// origin.
        /// </summary>
        public Rectangle GetShowRect(int w, int h)
        {
            switch (w)
            {
                case 352:
                    {
                        return new Rectangle(17, 0, 320, 240);
                    }
                case 720:
                    {
                        return new Rectangle(40, 0, 640, 480);
                    }
            }
            return new Rectangle(0, 0, w, h);
        }
    }
}
