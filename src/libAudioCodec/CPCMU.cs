/*
 * Decodes G.711 mu-law bytes into 16-bit PCM in the same way as the A-law class. ulaw_to_s16
 * converts one byte, and each decode overload hands it to G711Decoder as the per-byte converter.
 */
using System;
namespace libAudioCodec
{
    /// <summary>
    /// G.711 微脉冲编码调制
    /// </summary>
    public static class CPCMU
    {
        /// <summary>
        /// PCMU转换PCM
        /// </summary>
        /// <param name="u_val">编码值</param>
        /// <returns>返回PCM的S16值</returns>
        public static short ulaw_to_s16(byte u_val)
        {
            // Codes are stored inverted. After this line, bit 7 is the sign, bits 4-6 the exponent
            // and bits 0-3 the mantissa.
            u_val = (byte)~u_val;
            int t = ((u_val & 0xf) << 3) + 0x84;
            t <<= ((u_val & 0x70) >> 4);
            // 0x84 is the bias added before shifting and removed here. For example, input 0x00
            // inverts to 0xFF, t = 252 << 7 = 32256 and the sign bit is set, giving 132 - 32256 =
            // -32124.
            return (short)((u_val & 0x80) > 0 ? (0x84 - t) : (t - 0x84));
        }
        public static byte[] decode(byte[] pcmu, int offset, int length)
        {
            byte[] pcm = null;
            decode(pcmu, offset, length, ref pcm);
            return pcm;
        }

        public static int decode(byte[] pcmu, int offset, int length, ref byte[] pcm)
        {
            if (null == pcmu) return 0;
            return G711Decoder.decode(pcmu, offset, length, ref pcm, ulaw_to_s16);
        }
        public static byte[] decode(byte[] pcmu)
        {
            if (null == pcmu) return null;
            return decode(pcmu, 0, pcmu.Length);
        }

        public static int decode(byte[] pcmu, ref byte[] pcm)
        {
            if (null == pcmu) return 0;
            return decode(pcmu, 0, pcmu.Length, ref pcm);
        }
        public static byte[] decode(IntPtr pcmu, int length)
        {
            byte[] pcm = null;
            decode(pcmu, length, ref pcm);
            return pcm;
        }

        public static int decode(IntPtr pcmu, int length, ref byte[] pcm)
        {
            return G711Decoder.decode(pcmu, length, ref pcm, ulaw_to_s16);
        }
    }
}
