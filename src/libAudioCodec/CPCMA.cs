/*
 * Decodes G.711 A-law bytes into 16-bit PCM. alaw_to_s16 maps one code byte to a sample. Every
 * decode overload passes that method to G711Decoder as the per-byte converter, reading from either
 * a managed array or an unmanaged pointer.
 */
using System;

namespace libAudioCodec
{
    public static class CPCMA
    {
        /// <summary>
        /// PCMA的编码值转换PCM的S16值
        /// </summary>
        /// <param name="a_val">PCMA编码值</param>
        /// <returns>返回S16</returns>
        public static short alaw_to_s16(byte a_val)
        {
            // Undoes the alternate-bit inversion. Bit 7 is then the sign, bits 4-6 the segment and
            // bits 0-3 the mantissa.
            a_val ^= 0x55;
            int t = a_val & 0x7F;
            if (t < 16)
                t = (t << 4) + 8;
            else
            {
                int seg = (t >> 4) & 0x07;
                // 0x108 adds the half-step and the implicit leading bit. For example, t = 0x7F
                // gives seg 7 and (15<<4)+0x108 = 504, which is shifted left by 6 to 32256.
                t = ((t & 0x0F) << 4) + 0x108;
                t <<= seg - 1;
            }
            return (a_val & 0x80) > 0 ? ((short)t) : ((short)-t);
        }

        public static byte[] decode(byte[] pcma, int offset, int length)
        {
            byte[] pcm = null;
            decode(pcma, offset, length, ref pcm);
            return pcm;
        }

        public static int decode(byte[] pcma, int offset, int length, ref byte[] pcm)
        {
            if (null == pcma) return 0;
            return G711Decoder.decode(pcma, offset, length, ref pcm, alaw_to_s16);
        }

        public static byte[] decode(byte[] pcma)
        {
            if (null == pcma) return null;
            return decode(pcma, 0, pcma.Length);
        }

        public static int decode(byte[] pcma, ref byte[] pcm)
        {
            if (null == pcma) return 0;
            return decode(pcma, 0, pcma.Length, ref pcm);
        }
        public static byte[] decode(IntPtr pcma, int length)
        {
            byte[] pcm = null;
            decode(pcma, length, ref pcm);
            return pcm;
        }

        public static int decode(IntPtr pcma, int length, ref byte[] pcm)
        {
            return G711Decoder.decode(pcma, length, ref pcm, alaw_to_s16);
        }
    }
}
