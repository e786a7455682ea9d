/*
 * Exposes the Windows Video for Windows AVIFile API in avifil32.dll to managed code: raw P/Invoke
 * entry points, packed sequential structs and enums that marshal its parameter blocks, and three
 * helpers that find keyframes through AVIStreamFindSample. Callers must call AVIFileInit before
 * any other entry point and AVIFileExit when done. In between, a file handle from AVIFileOpen
 * yields stream handles through AVIFileGetStream or AVIFileCreateStream. A stream's format is then
 * read or set and its samples read or written, after which each stream and then the file is
 * released. Every handle travels as a plain IntPtr, so nothing here frees it automatically.
 */
using System;
using System.Runtime.InteropServices;

namespace AlneNix
{
    public class CAvi
    {
        #region DLLImport
        /// <summary>
        /// Initialises the AVIFile library; it must come before every other AVIFile call and be
        /// balanced by AVIFileExit.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern void AVIFileInit();
        [DllImport("avifil32.dll")]
        public static extern void AVIFileExit();
        /// <summary>
        /// On success pfile receives a file handle that must later go to AVIFileRelease; mode takes
        /// OpenModes values OR'd together, for example OF_WRITE | OF_CREATE to create a new file.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIFileOpen(
            ref IntPtr pfile,
            String szFile,
            OpenModes mode,
            int pclsidHandler	// always use zero
        );
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIFileRelease(IntPtr pfile);
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIFileInfo(
            IntPtr pfile,
            ref AVI_FILE_INFO pfi,
            int lSize
        );
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIFileEndRecord(IntPtr pfile);
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIFileAddRef(IntPtr pfile);
        /// <summary>
        /// fccType is a StreamTypes value cast to int and lParam is the zero-based index among
        /// streams of that type, so video with lParam 1 selects the second video stream; the handle
        /// returned must be freed with AVIStreamRelease.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIFileGetStream(
            IntPtr pfile,
            ref IntPtr paviStream,
            int fccType,
            int lParam
        );
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamStart(IntPtr pAviStream);
        /// <summary>
        /// The length is counted in samples (frames for a video stream), not bytes.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern int AVIStreamLength(IntPtr pAviStream);
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamInfo(
            IntPtr pAVIStream,
            ref AVI_STREAM_INFO psi,
            int lSize
        );
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamRelease(IntPtr pAVIStream);
        /// <summary>
        /// Reads lSamples samples starting at lStart into lpBuffer of cbBuffer bytes; plBytes and
        /// plSamples receive how much was actually read.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamRead(
            IntPtr pAviStream,
            int lStart,
            int lSamples,
            IntPtr lpBuffer,
            int cbBuffer,
            ref int plBytes,
            ref int plSamples
        );
        /// <summary>
        /// sizeBuf is in and out: it carries the buffer size in and receives the format size, so a
        /// first call with IntPtr.Zero tells the caller how many bytes to allocate.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamReadFormat(
            IntPtr pAVIStream,
            int lPos,
            IntPtr lpFormatBuf,
            ref int sizeBuf
        );
        /// <summary>
        /// Returns a sample position, or -1 when no sample matches the flags; the keyframe helpers
        /// below rely on that -1.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern int AVIStreamFindSample(
            IntPtr pAviStream,
            int lPos,
            FindSampleFlags Flags
            );
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamTimeToSample(
            IntPtr pAviStream,
            int lTime
            );
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamSampleToTime(
            IntPtr pAviStream,
            int lSample
            );
        /// <summary>
        /// Adds a stream described by psi to a file opened for writing and returns its handle in
        /// pAVIStream; its format has to be set with AVIStreamSetFormat before any samples are
        /// written.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIFileCreateStream(
            IntPtr pfile,
            ref IntPtr pAVIStream,
            ref AVI_STREAM_INFO psi
            );
        /// <summary>
        /// The three AVIStreamSetFormat overloads differ only in the format block passed by
        /// reference; cbFormat must be that block's size in bytes, e.g. 40 for BITMAPINFOHEADER or
        /// 18 for PCMWAVEFORMAT as declared here.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamSetFormat(
            IntPtr pAviStream,
            int lPos,
            ref PCMWAVEFORMAT lpFormat,
            int cbFormat
            );
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamSetFormat(
            IntPtr pAviStream,
            int lPos,
            ref int lpFormat,
            int cbFormat
            );

        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamSetFormat(
            IntPtr pAviStream,
            int lPos,
            ref BITMAPINFOHEADER lpFormat,
            int cbFormat
            );
        /// <summary>
        /// Writes lSamples samples from lpBuffer at position lStart; passing AVIIF_KEYFRAME in
        /// dwFlag marks the data as a keyframe, which is what later FIND_KEY searches locate.
        /// dummy1 and dummy2 are declared as int, so callers pass 0.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamWrite(
            IntPtr pAviStream,
            int lStart,
            int lSamples,
            IntPtr lpBuffer,
            int cbBuffer,
            SampleFlags dwFlag,
            int dummy1,
            int dummy2
            );
        
        /// <summary>
        /// Same as the overload above, but takes a managed byte array, which the marshaler passes
        /// as a pointer to its data for the duration of the call.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes AVIStreamWrite(
            IntPtr pAviStream,
            int lStart,
            int lSamples,
            byte[] buffer,
            int cbBuffer,
            SampleFlags dwFlag,
            int dummy1,
            int dummy2
            );
        
        /// <summary>
        /// Prepares decompression of a video stream into the format described by bih and returns a
        /// frame object, or IntPtr.Zero if that format cannot be produced.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern IntPtr AVIStreamGetFrameOpen(
            IntPtr pAviStream,
            ref BITMAPINFOHEADER bih
            );
        /// <summary>
        /// Returns a pointer to the decoded frame at lPos; the memory belongs to the frame object,
        /// so the data must be copied before the next call on it.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern IntPtr AVIStreamGetFrame(
            IntPtr pGetFrameObj,
            int lPos
            );
        /// <summary>
        /// Overwrites header fields of an existing stream from psi; cbSize is the size of the
        /// struct.
        /// </summary>
        [DllImport("avifil32.dll")]
        public static extern AVIErrCodes EditStreamSetInfo(
            IntPtr pAviStream,
            ref AVI_STREAM_INFO psi,
            int cbSize
            );
        #endregion
        #region Wrapper Method
        /// <summary>
        /// Returns lPos itself if it is a keyframe, otherwise the nearest keyframe before it; -1
        /// for a null stream, for a managed exception, or when none exists. With keyframes at 0, 30
        /// and 60, lPos 45 gives 30.
        /// </summary>
        public static int AVIStreamNearestKeyFrame(IntPtr pAviStream, int lPos)
        {
            try
            {
                if (pAviStream != IntPtr.Zero)
                {
                    return AVIStreamFindSample(pAviStream, lPos, FindSampleFlags.FIND_KEY | FindSampleFlags.FIND_PREV);
                }
                return -1;
            }
            catch (Exception)
            {
                return -1;
            }
        }
        /// <summary>
        /// The forward search starts at lPos + 1, so a keyframe at lPos is skipped: with keyframes
        /// at 0, 30 and 60, lPos 30 gives 60.
        /// </summary>
        public static int AVIStreamNextKeyFrame(IntPtr pAviStream, int lPos)
        {
            try
            {
                if (pAviStream != IntPtr.Zero)
                {
                    return AVIStreamFindSample(pAviStream, lPos + 1, FindSampleFlags.FIND_KEY | FindSampleFlags.FIND_NEXT);
                }
                return -1;
            }
            catch (Exception)
            {
                return -1;
            }
        }
        /// <summary>
        /// The backward search starts at lPos - 1, so a keyframe at lPos is skipped: with keyframes
        /// at 0, 30 and 60, lPos 30 gives 0.
        /// </summary>
        public static int AVIStreamPrevKeyFrame(IntPtr pAviStream, int lPos)
        {
            try
            {
                if (pAviStream != IntPtr.Zero)
                {
                    return AVIStreamFindSample(pAviStream, lPos - 1, FindSampleFlags.FIND_KEY | FindSampleFlags.FIND_PREV);
                }
                return -1;
            }
            catch (Exception)
            {
                return -1;
            }
        }
        #endregion
        #region structure & enums
        /// <summary>
        /// Eleven fields with Pack = 1 give a 40-byte layout; biCompression is typed as fccCodec,
        /// so the compression code reads as one of the four-character codes below.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 1)]
        public struct BITMAPINFOHEADER
        {
            public int biSize;
            public int biWidth;
            public int biHeight;
            public short biPlanes;
            public short biBitCount;
            public fccCodec biCompression;
            public int biSizeImage;
            public int biXPelsPerMeter;
            public int biYPelsPerMeter;
            public int biClrUsed;
            public int biClrImportant;
        }
        /// <summary>
        /// Four ints in left, top, right, bottom order, 16 bytes in all; it is embedded as rcFrame
        /// in AVI_STREAM_INFO.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 1)]
        public struct AVI_RECT
        {
            public int left;
            public int top;
            public int right;
            public int bottom;
        }
        /// <summary>
        /// With the trailing cbSize field this struct marshals to 18 bytes.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 1)]
        public struct PCMWAVEFORMAT
        {
            public short wFormatTag;
            public short nChannels;
            public int nSamplesPerSec;
            public int nAvgBytesPerSec;
            public short nBlockAlign;
            public short wBitsPerSample;
            public short cbSize;
        }
        /// <summary>
        /// Filled by AVIFileInfo; szFileType is a fixed 64-element inline array, so the struct has
        /// a constant size to pass as lSize.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 1)]
        public struct AVI_FILE_INFO
        {
            public int dwMaxBytesPerSecond;
            public int dwFlags;
            public int dwCaps;
            public int dwStreams;
            public int dwSuggestedBufferSize;
            public int dwWidth;
            public int dwHeight;
            public int dwScale;
            public int dwRate;
            public int dwLength;
            public int dwEditCount;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 64)]
            public char[] szFileType;
        }
        /// <summary>
        /// Marshals to 204 bytes, with szName inline as 64 16-bit units. The sample rate is dwRate
        /// / dwScale, so dwRate 25 with dwScale 1 means 25 samples per second.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 1)]
        public struct AVI_STREAM_INFO
        {
            public StreamTypes fccType;
            public fccCodec fccHandler;
            public int dwFlags;
            public int dwCaps;
            public short wPriority;
            public short wLanguage;
            public int dwScale;
            public int dwRate;
            public int dwStart;
            public int dwLength;
            public int dwInitialFrames;
            public int dwSuggestedBufferSize;
            public int dwQuality;
            public int dwSampleSize;
            public AVI_RECT rcFrame;
            public int dwEditCount;
            public int dwFormatChangeCount;
            [MarshalAs(UnmanagedType.ByValArray, SizeConst = 64)]
            public ushort[] szName;
        }
        /// <summary>
        /// AVIERR_OK (0) is success and every error listed has its top bit set, so it is negative
        /// as an int; unchecked is required because these literals exceed int.MaxValue.
        /// </summary>
        public enum AVIErrCodes
        {
            AVIERR_OK = 0,
            AVIERR_UNSUPPORTED = unchecked((int)0x80044065),
            AVIERR_BADFORMAT = unchecked((int)0x80044066),
            AVIERR_MEMORY = unchecked((int)0x80044067),
            AVIERR_INTERNAL = unchecked((int)0x80044068),
            AVIERR_BADFLAGS = unchecked((int)0x80044069),
            AVIERR_BADPARAM = unchecked((int)0x8004406A),
            AVIERR_BADSIZE = unchecked((int)0x8004406B),
            AVIERR_BADHANDLE = unchecked((int)0x8004406C),
            AVIERR_FILEREAD = unchecked((int)0x8004406D),
            AVIERR_FILEWRITE = unchecked((int)0x8004406E),
            AVIERR_FILEOPEN = unchecked((int)0x8004406F),
            AVIERR_COMPRESSOR = unchecked((int)0x80044070),
            AVIERR_NOCOMPRESSOR = unchecked((int)0x80044071),
            AVIERR_READONLY = unchecked((int)0x80044072),
            AVIERR_NODATA = unchecked((int)0x80044073),
            AVIERR_BUFFERTOOSMALL = unchecked((int)0x80044074),
            AVIERR_CANTCOMPRESS = unchecked((int)0x80044075),
            AVIERR_USERABORT = unchecked((int)0x8004412A),
            AVIERR_ERROR = unchecked((int)0x8004412B)
        };
        /// <summary>
        /// Flags combine with |; OF_READ is 0, so a mode without OF_WRITE or OF_READWRITE opens the
        /// file for reading only.
        /// </summary>
        public enum OpenModes
        {
            OF_READ = 0,
            OF_WRITE = 0x1,
            OF_READWRITE = 0x2,
            OF_SHARE_EXCLUSIVE = 0x10,
            OF_SHARE_DENY_WRITE = 0x20,
            OF_SHARE_DENY_READ = 0x30,
            OF_SHARE_DENY_NONE = 0x40,
            OF_CREATE = 0x1000
        }
        public enum StreamTypes
        {
            streamtypeVIDEO = 0x73646976,	// 'vids'
            streamtypeAUDIO = 0x73647561,	// 'auds'
            streamtypeMIDI = 0x7364696D,	// 'mids'
            streamtypeTEXT = 0x73747874	// 'txts'
        }
        /// <summary>
        /// A search combines one kind flag (FIND_ANY, FIND_KEY, FIND_FORMAT) with one direction
        /// flag (FIND_NEXT, FIND_PREV, FIND_FROM_START), as the helpers above do with FIND_KEY |
        /// FIND_PREV.
        /// </summary>
        public enum FindSampleFlags
        {
            FIND_ANY = 0x00000020,
            FIND_KEY = 0x00000010,
            FIND_FORMAT = 0x00000040,
            FIND_NEXT = 0x00000001,
            FIND_PREV = 0x00000004,
            FIND_FROM_START = 0x00000008
        }
        public enum SampleFlags
        {
            AVIIF_LIST = 0x00000001,
            AVIIF_TWOCC = 0x00000002,
            AVIIF_KEYFRAME = 0x00000010
        }
        public enum AVICOMPRESSFlags
        {
            AVICOMPRESSF_INTERLEAVE = 0x00000001,
            AVICOMPRESSF_DATARATE = 0x00000002,
            AVICOMPRESSF_KEYFRAMES = 0x00000004,
            AVICOMPRESSF_VALID = 0x00000008
        }
        /// <summary>
        /// The auds and TEXT values are identical to StreamTypes.streamtypeAUDIO and
        /// streamtypeTEXT.
        /// </summary>
        public enum fccCodec
        {
            MJPG = 0x47504A4D,	//Motion JPEG
            auds = 0x73647561,
            H264 = 0x34363248,	//H264 Video Codec
            MPG4 = 0x3447504D,	//Microsoft MPEG-4 Video Codec
            DRAW = 0x57415244,
            TEXT = 0x73747874
        }
        #endregion
    }
}
