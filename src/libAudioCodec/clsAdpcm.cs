/*
 * Converts between PCM samples and 4-bit adaptive differential codes, packing two codes per byte
 * with the high nibble first. Each call to ADPCMDecode or ADPCM_Encode predicts from _presample
 * using a step chosen by _preindex, then writes the new prediction and index back. Both fields
 * therefore carry state from one sample to the next and across public calls. Encode reports the
 * state it started from, and passing that pair to a Decode overload starts the decoder in step
 * with the encoder. Internally, samples are unsigned values centred on 2^(bps-1).
 */
using System;
using System.Text;

namespace libAudioCodec
{
    public class clsAdpcm
    {
        /// <summary>
        /// Looked up by the full 4-bit code, so the sign bit 0x08 changes the index the same way as
        /// the magnitude bits alone. Small magnitudes shrink the step and large ones grow it.
        /// </summary>
        sbyte[] IndexTable = new sbyte[]{
            -1, -1, -1, -1, 2, 4, 6, 8,
            -1, -1, -1, -1, 2, 4, 6, 8
        };

        /// <summary>
        /// Indexed by _preindex, which is clamped to _indexMax, so entry 88 is the highest ever
        /// read.
        /// </summary>
        ushort[] StepSizeTable = new ushort[]{
            7, 8, 9, 10, 11, 12, 13, 14, 16, 17,
            19, 21, 23, 25, 28, 31, 34, 37, 41, 45,
            50, 55, 60, 66, 73, 80, 88, 97, 107, 118,
            130, 143, 157, 173, 190, 209, 230, 253, 279, 307,
            337, 371, 408, 449, 494, 544, 598, 658, 724, 796,
            876, 963, 1060, 1166, 1282, 1411, 1552, 1707, 1878, 2066,
            2272, 2499, 2749, 3024, 3327, 3660, 4026, 4428, 4871, 5358,
            5894, 6484, 7132, 7845, 8630, 9493, 10442, 11487, 12635, 13899,
            15289, 16818, 18500, 20350, 22385, 24623, 27086, 29794, 32767
        };

        byte bitPerSample = 16;

        /// <summary>
        /// Predictor state shared by encoding and decoding; every coded sample overwrites both
        /// fields.
        /// </summary>
        ushort _presample = 32768;
        byte _preindex = 0;

        int _sampleMax = 65535;
        sbyte _indexMax = 88;

        /// <summary>
        /// Any bps other than 16 takes the 8-bit limits. The starting prediction is the unsigned
        /// midpoint: 128 for 8 bits, 32768 for 16.
        /// </summary>
        public clsAdpcm(byte bps)
        {
            bitPerSample = bps;
            _presample = (ushort)Math.Pow(2, bps - 1);
            if (16 == bps)
            {
                _sampleMax = 65535;
                _indexMax = 88;
            }
            else
            {
                _sampleMax = 255;
                // An index cap of 29 limits the step to StepSizeTable[29] = 118.
                _indexMax = 29;
            }
        }

        /// <summary>
        /// Seeds the predictor before decoding, typically with the sample and index that Encode
        /// returned.
        /// </summary>
        public bool Decode(byte[] ADPCM, ref byte[] PCM, ushort preSample, byte preIndex)
        {
            _presample = preSample;
            _preindex = preIndex;
            return Decode(ADPCM, ref PCM);
        }

        public bool Decode(byte[] ADPCM, int offset, int len, ref byte[] PCM, ushort preSample, byte preIndex)
        {
            _presample = preSample;
            _preindex = preIndex;
            return Decode(ADPCM, offset, len, ref PCM);
        }

        public bool Decode(byte[] ADPCM, int offset, int len, ref byte[] PCM)
        {
            // Each input byte yields two samples, so the output holds len*2 bytes at 8 bits and
            // len*4 at 16.
            Array.Resize(ref PCM, len * bitPerSample / 4);
            int PCMIndex = 0;
            ushort TempPCM = 0;

            for (int i = offset; i < offset + len; i++)
            {
                byte[] TempADPCM = new byte[2];
                // The high nibble is decoded first, matching the order in which Encode packs them.
                TempADPCM[0] = (byte)((ADPCM[i] >> 4) & 0x0f);
                TempADPCM[1] = (byte)(ADPCM[i] & 0x0f);
                for (int j = 0; j < 2; j++)
                {
                    TempPCM = ADPCMDecode(TempADPCM[j]);
                    if (8 == bitPerSample)
                    {
                        PCM[PCMIndex] = (byte)TempPCM;
                        PCMIndex++;
                    }
                    else if (16 == bitPerSample)
                    {
                        TempPCM -= 32768; //add -32768 for move out -
                        // GetBytes uses machine byte order, the same order Encode reads back with
                        // ToUInt16.
                        byte[] T = BitConverter.GetBytes(TempPCM);
                        Array.Copy(T, 0, PCM, PCMIndex, T.Length);
                        PCMIndex += 2;
                    }
                }
            }
            return true;
        }

        public bool Decode(byte[] ADPCM, ref byte[] PCM)
        {
            return Decode(ADPCM, 0, ADPCM.Length, ref PCM);
        }

        /// <summary>
        /// Example at index 0 (step 7) with code 0x5: delta = 7&gt;&gt;3 + 7 + 7&gt;&gt;2 = 0 + 7 +
        /// 1 = 8. The sign bit is clear, so the prediction rises by 8, and the index moves to 0 +
        /// IndexTable[5] = 4.
        /// </summary>
        private ushort ADPCMDecode(byte code)
        {
            int Predict = _presample;
            int delta;
            sbyte Index = (sbyte)_preindex;
            int step = StepSizeTable[Index];

            delta = step >> 3;
            if (0x04 == (code & 0x04)) delta += step;
            if (0x02 == (code & 0x02)) delta += (step >> 1);
            if (0x01 == (code & 0x01)) delta += (step >> 2);

            if (0x08 == (code & 0x08)) Predict -= delta;
            else Predict += delta;

            // Clamps to the unsigned sample range so the ushort cast below cannot wrap.
            if (Predict > _sampleMax) Predict = _sampleMax;
            else if (Predict < 0) Predict = 0;

            Index += IndexTable[code];
            if (Index < 0) Index = 0;
            else if (Index > _indexMax) Index = _indexMax;

            _presample = (ushort)Predict;
            _preindex = (byte)Index;

            return (ushort)Predict;
        }

        /// <summary>
        /// sample and index receive the state from before encoding, not after. ADPCM is reused only
        /// when its length already matches exactly.
        /// </summary>
        public void Encode(byte[] PCM, ref byte[] ADPCM, ref ushort sample, ref byte index)
        {
            sample = _presample;
            index = _preindex;

            int iiLoop;
            // Each output byte takes 4 input bytes at 16 bits and 2 at 8 bits, and any remainder is ignored.
            int adpcmLength = PCM.Length * 4 / bitPerSample;
            if (null == ADPCM || ADPCM.Length != adpcmLength) ADPCM = new byte[adpcmLength];
            ushort TempA, TempB;
            int iIndex = 0;

            if (8 == bitPerSample)
            {
                for (iiLoop = 0; iiLoop < ADPCM.Length; iiLoop++)
                {
                    TempA = PCM[iIndex];
                    iIndex += 1;
                    TempB = PCM[iIndex];
                    iIndex += 1;
                    ADPCM[iiLoop] = (byte)(((ADPCM_Encode(TempA) << 4) & 0xf0) |
                        (ADPCM_Encode(TempB) & 0x0f));
                }
            }
            else
            {
                for (iiLoop = 0; iiLoop < ADPCM.Length; iiLoop++)
                {
                    // Adding 32768 and truncating to ushort maps signed input into unsigned form;
                    // for example, raw 0xFFFF (-1) becomes 32767.
                    TempA = (ushort)(BitConverter.ToUInt16(PCM, iIndex) + 32768);
                    iIndex += 2;
                    TempB = (ushort)(BitConverter.ToUInt16(PCM, iIndex) + 32768);
                    iIndex += 2;
                    ADPCM[iiLoop] = (byte)(((ADPCM_Encode(TempA) << 4) & 0xf0) |
                        (ADPCM_Encode(TempB) & 0x0f));
                }
            }
        }

        /// <summary>
        /// Example with step 16 and diff 20: 20 &gt;= 16 sets 0x04 and leaves 4, delta = 2 + 16.
        /// Then 4 &lt; 8 skips 0x02, and 4 &gt;= 4 sets 0x01, giving delta 22 and code 0x5.
        /// </summary>
        private byte ADPCM_Encode(ushort sample)
        {
            int Predict = _presample;
            int diff, delta;
            sbyte Index = (sbyte)_preindex;
            int step = StepSizeTable[Index];

            diff = sample - Predict;
            byte code;
            if (diff >= 0) code = 0x00;
            else
            {
                code = 0x08;
                diff = -diff;
            }
            delta = step >> 3;
            if (diff >= step)
            {
                code |= 0x04;
                diff -= step;
                delta += step;
            }

            // Each halving tests the next smaller bit. delta gathers exactly the amounts
            // ADPCMDecode will add, so both sides reach the same prediction.
            step >>= 1;
            if (diff >= step)
            {
                code |= 0x02;
                diff -= step;
                delta += step;
            }

            step >>= 1;
            if (diff >= step)
            {
                code |= 0x01;
                delta += step;
            }

            if (0x08 == (code & 0x08)) Predict -= delta;
            else Predict += delta;

            if (Predict > _sampleMax) Predict = _sampleMax;
            else if (Predict < 0) Predict = 0;

            Index += IndexTable[code];
            if (Index > _indexMax) Index = _indexMax;
            else if (Index < 0) Index = 0;

            // This stored state must equal what ADPCMDecode computes for the same code, or a
            // decoder fed these codes would drift.
            _presample = (ushort)Predict;
            _preindex = (byte)Index;

            return (byte)(code & 0x0f);
        }

        ~clsAdpcm()
        {
        }
    }
}
