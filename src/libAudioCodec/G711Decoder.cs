/*
 * Runs the shared G.711 decoding loop. The public overloads wrap either a managed array (read from
 * an offset) or unmanaged memory in an index-to-byte reader. The private decode converts each byte
 * with the supplied law-specific delegate.
 */
using System;
using System.Runtime.InteropServices;
namespace libAudioCodec
{
    internal class G711Decoder
    {
        public delegate short byte_to_short(byte value);
        private delegate byte getting_g711_value(int index);
        public static int decode(IntPtr g711, int length, ref byte[] pcm, byte_to_short decode_proc)
        {
            return decode(length, ref pcm, (int index) => Marshal.ReadByte(g711, index), decode_proc);
        }
        public static int decode(byte[] g711, int offset, int length, ref byte[] pcm, byte_to_short decode_proc)
        {
            if (offset < 0) offset = 0;
            return decode(length, ref pcm, (int index) => g711[offset + index], decode_proc);
        }
        private static int decode(int length, ref byte[] pcm, getting_g711_value func, byte_to_short decode_proc)
        {
            // Each input byte becomes one sample, so the output needs two bytes per input byte.
            // pcm is reused when it is large enough, and the method returns the number of bytes
            // written, not pcm.Length.
            int buffer_len = length * 2;
            if (pcm == null || pcm.Length < buffer_len)
            {
                pcm = new byte[buffer_len];
            }
            short[] samples = new short[length];
            for (int i = 0; i < length; i++)
            {
                samples[i] = decode_proc(func(i));
            }
            Buffer.BlockCopy(samples, 0, pcm, 0, buffer_len);
            return buffer_len;
        }
    }
}
