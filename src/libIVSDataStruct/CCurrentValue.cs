/*
 * Holds the current detection values for one channel and type. One constructor parses a reply of
 * channel byte, type byte, count byte and that many value bytes; CreateGetCommand builds the
 * two-byte request.
 */
using System;
using System.Collections.Generic;
using libTools;

namespace libIVSDataStruct
{
    public class CCurrentValue : EventArgs
    {
        public byte channel;
        public IVSTypes ivsType;
        public List<byte> current_value = new List<byte>();

        public CCurrentValue(byte[] descriptorData, int offset, int dataLength)
        {
            using (BEMemoryStream ms = new BEMemoryStream(descriptorData, offset, dataLength))
            {
                ParsingDescriptorData(ms);
            }
        }

        private void ParsingDescriptorData(BEMemoryStream ms)
        {
            channel = (byte)ms.ReadByte();
            ivsType = (IVSTypes)(byte)ms.ReadByte();
            // The count is one byte, so at most 255 values follow; e.g. bytes 01 05 02 0A 0B give
            // channel 1, type 5 and values [10, 11].
            int dataCount = ms.ReadByte();
            for(int i = 0; i < dataCount; i ++){ current_value.Add((byte)ms.ReadByte()); }
        }

        public CCurrentValue(IVSTypes type)
        {
            ivsType = type;
        }

        public static byte[] CreateGetCommand(byte channel, IVSTypes type)
        {
            using (BEMemoryStream ms = new BEMemoryStream())
            {
                ms.WriteBytes(channel, (byte)type);
                return ms.ToArray();
            }
        }
    }
}
