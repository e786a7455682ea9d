/*
 * Wraps one AVI file and its single video stream for writing through CAvi's AVIFile calls. Open
 * either creates a new file and defines a 1600x1200 H264 video stream on it, or opens an existing
 * file and takes its first video stream, recording how many samples it already holds so callers
 * can append after them. The file and stream handles stay in fields until Close releases them,
 * stream first and then file, and balances the init count. Open must come before any stream write
 * through ptrVideoStream, and Close or Dispose must follow every Open, including a failed one.
 */
using System;

namespace AlneNix
{
#pragma warning disable 1591

    public class CAviWrite
    {
        /// <summary>
        /// Create opens with OF_CREATE | OF_WRITE and builds a new stream; Write opens with
        /// OF_WRITE only and reuses the file's first video stream.
        /// </summary>
        public enum OpenType
        {
            Create=0,
            Write=1
        }
        /// <summary>
        /// Handles stay IntPtr.Zero until the matching AVIFile call fills them; Close sets them
        /// back to zero, which is how it knows what still needs releasing.
        /// </summary>
        private IntPtr _pAviFile = IntPtr.Zero;
        private IntPtr _pVideoStream = IntPtr.Zero;
        /// <summary>
        /// Counts Open calls not yet matched by Close; each Close lowers it by at most one, so two
        /// Opens need two Closes.
        /// </summary>
        private int _InitCount = 0;
        private String _FullFileName;
        /// <summary>
        /// Stays -1 until an Open in Write mode reads the existing stream length; Create mode
        /// leaves it unchanged.
        /// </summary>
        private int _VideoStreamLength = -1;
        public IntPtr ptrAviFile
        {
            get { return _pAviFile; }
        }
        public IntPtr ptrVideoStream
        {
            get { return _pVideoStream; }
        }
        public string FileName
        {
            get { return _FullFileName; }
        }
        public int VideoStreamLength
        {
            get { return _VideoStreamLength; }
            set { _VideoStreamLength = value; }
        }
        public CAviWrite()
        {
        }
        public bool Open(string FullFileName, OpenType type)
        {
            _FullFileName = FullFileName;
            // Every Open calls AVIFileInit, and each Close with an unmatched Open calls AVIFileExit
            // once, so the two must stay paired.
            CAvi.AVIFileInit();
            _InitCount++;
            CAvi.AVIErrCodes err = CAvi.AVIErrCodes.AVIERR_OK;
            switch (type)
            {
                case OpenType.Create:
                    err = CAvi.AVIFileOpen(ref _pAviFile, _FullFileName, CAvi.OpenModes.OF_CREATE | CAvi.OpenModes.OF_WRITE, 0);
                    if (err == CAvi.AVIErrCodes.AVIERR_OK)
                    {
                        err = this.CreateStream(_pAviFile, ref _pVideoStream);
                        if (err == CAvi.AVIErrCodes.AVIERR_OK)
                        {
                            err = this.SetStreamFormat(_pVideoStream);
                        }
                    }
                    break;
                case OpenType.Write:
                    err = CAvi.AVIFileOpen(ref _pAviFile, _FullFileName, CAvi.OpenModes.OF_WRITE, 0);
                    if (err == CAvi.AVIErrCodes.AVIERR_OK)
                    {
                        // Asks for stream index 0 of type video, i.e. the first video stream in
                        // the file.
                        err = CAvi.AVIFileGetStream(_pAviFile, ref _pVideoStream, (int)CAvi.StreamTypes.streamtypeVIDEO, 0);
                        if (err == CAvi.AVIErrCodes.AVIERR_OK)
                        {
                            // This is the number of samples already in the stream; WriteToFile
                            // uses it as the index of the next frame to append.
                            _VideoStreamLength = CAvi.AVIStreamLength(_pVideoStream);
                        }
                    }
                    break;
            }
            // True only when every step of the chosen branch returned AVIERR_OK; on failure,
            // handles obtained before the failing step stay set until Close releases them.
            return err == CAvi.AVIErrCodes.AVIERR_OK;
        }
        public void Close()
        {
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
            if (_InitCount > 0)
            {
                CAvi.AVIFileExit();
                _InitCount--;
            }
        }

        private CAvi.AVIErrCodes CreateStream(IntPtr pAviFile, ref IntPtr pVideoStream)
        {
            int frameDuration = 1;                // duration of a frame (1/FPS)
            double frameRate = 25;                // Frame/Sec
            int frameWidth = 1600;                // Width (in pixel)
            int frameHeight = 1200;               // Height (in pixel)
            CAvi.AVI_STREAM_INFO asi = new CAvi.AVI_STREAM_INFO();
            asi.fccType = CAvi.StreamTypes.streamtypeVIDEO;
            asi.fccHandler = CAvi.fccCodec.H264;
            asi.dwFlags = 0;
            asi.dwCaps = 0;
            asi.wPriority = 0;
            asi.wLanguage = 0;
            // Rate divided by scale gives the frame rate: 25 / 1 = 25 frames per second.
            asi.dwScale = frameDuration;               // duration of a frame
            asi.dwRate = (int)frameRate;               // Frame/Sec
            asi.dwStart = 0;
            asi.dwLength = 0;
            asi.dwInitialFrames = 0;
            asi.dwSuggestedBufferSize = 0;
            asi.dwQuality = -1;
            asi.dwSampleSize = 0;
            asi.rcFrame.top = 0;
            asi.rcFrame.left = 0;
            asi.rcFrame.bottom = frameHeight;   // Height (in pixel)
            asi.rcFrame.right = frameWidth;     // Width (in pixel)
            asi.dwEditCount = 0;
            asi.dwFormatChangeCount = 0;
            asi.szName = new ushort[64];

            // The stream name carries a label made of '1' followed by the MAC and the file number,
            // e.g. MAC "AB" and file number 7 give "1AB7"; with no MAC or a negative number it
            // stays as fourteen zeros.
            string mac = CGlobal.Config.Redundant_MonitorMac;
            long fileno = CGlobal.Config.Redundant_FileNo;
            string strVolumeLabel = "00000000000000";
            if (!string.IsNullOrEmpty(mac) && fileno >= 0)
            {
                strVolumeLabel = string.Format("1{0}{1}", mac, fileno.ToString());
            }

            // Each character is stored as one UTF-16 unit, and the rest of the 64-element name
            // buffer stays zero.
            char[] label = strVolumeLabel.ToCharArray();
            for (int i = 0; i < label.Length; i++)
            {
                asi.szName[i] = Convert.ToUInt16(label[i]);
            }

            return CAvi.AVIFileCreateStream(pAviFile, ref pVideoStream, ref asi);
        }

        private CAvi.AVIErrCodes SetStreamFormat(IntPtr pVideoStream)
        {
            CAvi.BITMAPINFOHEADER bi = new CAvi.BITMAPINFOHEADER();
            bi.biBitCount = 24;
            bi.biCompression = CAvi.fccCodec.H264;
            bi.biWidth = 1600;
            bi.biHeight = 1200;
            // 40 is the size of BITMAPINFOHEADER, passed again as the format length below.
            bi.biSize = 40;
            // Uncompressed 24-bit size of one frame: 1600 * 1200 * 3 = 5,760,000 bytes.
            bi.biSizeImage = bi.biWidth * bi.biHeight * 3;
            return CAvi.AVIStreamSetFormat(pVideoStream, 0, ref bi, 40);
        }

        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }
        private bool _disposed = false;
        /// <summary>
        /// Only the disposing path calls Close; the finalizer passes false, so it sets the flag
        /// without releasing the handles or calling AVIFileExit, and the flag makes later calls do
        /// nothing.
        /// </summary>
        private void Dispose(bool disposing)
        {
            if (!this._disposed)
            {
                if (disposing)
                {
                    this.Close();
                }
                this._disposed = true;
            }
        }

        ~CAviWrite()
        {
            this.Dispose(false);
        }
    }
}
