using System;
using libAudioCodec;
using Xunit;

namespace CsTests
{
    public class AudioCodecTests
    {
        [Fact]
        public void AdpcmDecodesWhatItEncoded()
        {
            short[] samples = new short[400];
            for (int i = 0; i < samples.Length; i++)
            {
                samples[i] = (short)(8000 * Math.Sin(i * 2 * Math.PI / 40));
            }
            byte[] pcm = new byte[samples.Length * 2];
            Buffer.BlockCopy(samples, 0, pcm, 0, pcm.Length);

            byte[] adpcm = null;
            ushort sample = 0;
            byte index = 0;
            new clsAdpcm(16).Encode(pcm, ref adpcm, ref sample, ref index);
            Assert.Equal(pcm.Length / 4, adpcm.Length);

            byte[] decoded = null;
            Assert.True(new clsAdpcm(16).Decode(adpcm, ref decoded, sample, index));
            Assert.Equal(pcm.Length, decoded.Length);
            // After the step size has adapted (first 40 samples) the decoded wave follows the input.
            for (int i = 40; i < samples.Length; i++)
            {
                Assert.InRange(BitConverter.ToInt16(decoded, i * 2) - samples[i], -800, 800);
            }

            // At 8 bits each byte is one sample, so every byte of the input is encoded.
            byte[] pcm8 = new byte[200];
            for (int i = 0; i < pcm8.Length; i++)
            {
                pcm8[i] = (byte)(128 + 60 * Math.Sin(i * 2 * Math.PI / 40));
            }
            new clsAdpcm(8).Encode(pcm8, ref adpcm, ref sample, ref index);
            Assert.Equal(pcm8.Length / 2, adpcm.Length);
            Assert.True(new clsAdpcm(8).Decode(adpcm, ref decoded, sample, index));
            for (int i = 40; i < pcm8.Length; i++)
            {
                Assert.InRange(decoded[i] - pcm8[i], -12, 12);
            }
        }

        [Fact]
        public void G711DecodesToSixteenBitPcm()
        {
            Assert.Equal(new short[] { 8, -8, 32256, -32256 }, ToShorts(CPCMA.decode(new byte[] { 0xD5, 0x55, 0xAA, 0x2A })));
            Assert.Equal(new short[] { 0, 0, 32124, -32124 }, ToShorts(CPCMU.decode(new byte[] { 0xFF, 0x7F, 0x80, 0x00 })));
        }

        static short[] ToShorts(byte[] pcm)
        {
            short[] s = new short[pcm.Length / 2];
            Buffer.BlockCopy(pcm, 0, s, 0, pcm.Length);
            return s;
        }
    }
}
