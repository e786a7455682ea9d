// Stand-in for the native H.264 decoder and video renderer that CH264 calls (a codec and a
// renderer are not rebuilt here). The decoder reads the picture size from each sequence
// parameter set (SPS), writes a 24-bit BITMAPINFOHEADER of that size, and hands out a blank
// picture for every slice; the renderer draws nothing.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace AlneNix
{
    public class CWin32
    {
        private class Decoder
        {
            public int Width;
            public int Height;
        }

        public static IntPtr H264CodecOpen()
        {
            return GCHandle.ToIntPtr(GCHandle.Alloc(new Decoder()));
        }

        public static void H264CodecReset(IntPtr id)
        {
            Decoder d = (Decoder)GCHandle.FromIntPtr(id).Target;
            d.Width = 0;
            d.Height = 0;
        }

        public static void H264CodecClose(IntPtr id)
        {
            GCHandle.FromIntPtr(id).Free();
        }

        /// <summary>
        /// Copies the BITMAPINFOHEADER of the current picture size into lpbi and the 36 bytes
        /// after it.
        /// </summary>
        public static void H264CodecGetFormat(IntPtr id, ref byte lpbi)
        {
            Decoder d = (Decoder)GCHandle.FromIntPtr(id).Target;
            byte[] bih = BitmapInfoHeader(d);
            unsafe
            {
                fixed (byte* p = &lpbi)
                {
                    Marshal.Copy(bih, 0, (IntPtr)p, bih.Length);
                }
            }
        }

        /// <summary>
        /// Returns the byte count of the picture written to lpBmpData, 0 when the data held no
        /// slice or no SPS has been seen yet.
        /// </summary>
        public static int H264CodecDecompress(IntPtr id, IntPtr lpH264Data, int DataSize, IntPtr lpBmpInfo, IntPtr lpBmpData, int sz, int Interlace)
        {
            Decoder d = (Decoder)GCHandle.FromIntPtr(id).Target;
            byte[] data = new byte[DataSize];
            Marshal.Copy(lpH264Data, data, 0, DataSize);
            bool slice = false;
            foreach (byte[] nal in SplitNALs(data))
            {
                int type = nal[0] & 0x1f;
                if (type == 7)
                {
                    ReadSPS(nal, d);
                }
                else if (type == 1 || type == 5)
                {
                    slice = true;
                }
            }
            if (d.Width == 0)
            {
                return 0;
            }
            Marshal.Copy(BitmapInfoHeader(d), 0, lpBmpInfo, 40);
            if (!slice)
            {
                return 0;
            }
            int n = Math.Min(sz, d.Width * d.Height * 3);
            Marshal.Copy(new byte[n], 0, lpBmpData, n);
            return n;
        }

        public static int H264CodecDecompressMedian(IntPtr id, IntPtr lpH264Data, int DataSize, IntPtr lpBmpInfo, IntPtr lpBmpData, int sz, int Interlace)
        {
            return H264CodecDecompress(id, lpH264Data, DataSize, lpBmpInfo, lpBmpData, sz, Interlace);
        }

        public static IntPtr VideoRenderOpen()
        {
            return GCHandle.ToIntPtr(GCHandle.Alloc(new object()));
        }

        public static void VideoRenderClose(IntPtr id)
        {
            GCHandle.FromIntPtr(id).Free();
        }

        /// <summary>
        /// Draws nothing; returns the scan line count as StretchDIBits does.
        /// </summary>
        public static int VideoRenderFrame(IntPtr hWnd, int XDest, int YDest, int dwWidth, int dwHeight, int XSrc, int YSrc, uint uStartScan, uint cScanLines, IntPtr lpvBits, IntPtr BITMAPINFO, uint fuColorUse, IntPtr RenderID)
        {
            return (int)cScanLines;
        }

        private static byte[] BitmapInfoHeader(Decoder d)
        {
            byte[] b = new byte[40];
            BitConverter.GetBytes(40).CopyTo(b, 0);
            BitConverter.GetBytes(d.Width).CopyTo(b, 4);
            BitConverter.GetBytes(d.Height).CopyTo(b, 8);
            BitConverter.GetBytes((short)1).CopyTo(b, 12);
            BitConverter.GetBytes((short)24).CopyTo(b, 14);
            BitConverter.GetBytes(d.Width * d.Height * 3).CopyTo(b, 20);
            return b;
        }

        /// <summary>
        /// The NAL units of an Annex B stream (after 00 00 01 start codes), with the emulation
        /// prevention bytes (00 00 03) taken out.
        /// </summary>
        private static List<byte[]> SplitNALs(byte[] data)
        {
            List<byte[]> nals = new List<byte[]>();
            List<byte> cur = null;
            int zeros = 0;
            for (int i = 0; i < data.Length; i++)
            {
                byte b = data[i];
                if (zeros >= 2 && b == 1)
                {
                    if (cur != null && cur.Count > 0)
                    {
                        nals.Add(cur.ToArray());
                    }
                    cur = new List<byte>();
                    zeros = 0;
                    continue;
                }
                if (zeros >= 2 && b == 3)
                {
                    zeros = 0;
                    continue;
                }
                if (b == 0)
                {
                    zeros++;
                    continue;
                }
                if (cur != null)
                {
                    for (; zeros > 0; zeros--)
                    {
                        cur.Add(0);
                    }
                    cur.Add(b);
                }
                zeros = 0;
            }
            if (cur != null && cur.Count > 0)
            {
                nals.Add(cur.ToArray());
            }
            return nals;
        }

        private class BitReader
        {
            private byte[] _b;
            private int _pos;
            public BitReader(byte[] b, int start) { _b = b; _pos = start * 8; }
            public int U(int n)
            {
                int v = 0;
                for (int i = 0; i < n; i++, _pos++)
                {
                    v = (v << 1) | ((_pos >> 3) < _b.Length ? (_b[_pos >> 3] >> (7 - (_pos & 7))) & 1 : 0);
                }
                return v;
            }
            public int UE()
            {
                int lz = 0;
                while (U(1) == 0 && lz < 32) lz++;
                return (1 << lz) - 1 + U(lz);
            }
            public int SE()
            {
                int k = UE();
                return (k & 1) == 1 ? (k + 1) / 2 : -(k / 2);
            }
        }

        /// <summary>
        /// The picture size of an SPS (ITU-T H.264 7.3.2.1.1), after frame cropping.
        /// </summary>
        private static void ReadSPS(byte[] nal, Decoder d)
        {
            BitReader r = new BitReader(nal, 1);
            int profile = r.U(8);
            r.U(16);
            r.UE();
            int chroma = 1;
            if (Array.IndexOf(new int[] { 100, 110, 122, 244, 44, 83, 86, 118, 128, 138, 139, 134, 135 }, profile) >= 0)
            {
                chroma = r.UE();
                if (chroma == 3) r.U(1);
                r.UE();
                r.UE();
                r.U(1);
                if (r.U(1) == 1)
                {
                    for (int i = 0; i < (chroma == 3 ? 12 : 8); i++)
                    {
                        if (r.U(1) == 0) continue;
                        int last = 8, next = 8;
                        for (int j = 0; j < (i < 6 ? 16 : 64); j++)
                        {
                            if (next != 0) next = (last + r.SE() + 256) % 256;
                            last = next == 0 ? last : next;
                        }
                    }
                }
            }
            r.UE();
            int pocType = r.UE();
            if (pocType == 0)
            {
                r.UE();
            }
            else if (pocType == 1)
            {
                r.U(1);
                r.SE();
                r.SE();
                int n = r.UE();
                for (int i = 0; i < n; i++) r.SE();
            }
            r.UE();
            r.U(1);
            int wMbs = r.UE() + 1;
            int hMaps = r.UE() + 1;
            int frameMbsOnly = r.U(1);
            if (frameMbsOnly == 0) r.U(1);
            r.U(1);
            int cl = 0, cr = 0, ct = 0, cb = 0;
            if (r.U(1) == 1)
            {
                cl = r.UE(); cr = r.UE(); ct = r.UE(); cb = r.UE();
            }
            int cropX = (chroma == 1 || chroma == 2) ? 2 : 1;
            int cropY = (chroma == 1 ? 2 : 1) * (2 - frameMbsOnly);
            d.Width = wMbs * 16 - (cl + cr) * cropX;
            d.Height = (2 - frameMbsOnly) * hMaps * 16 - (ct + cb) * cropY;
        }
    }
}
