using System;
using System.IO;
using System.Text;

namespace libTools
{
    /// <summary>
    /// A MemoryStream that reads and writes numbers in big-endian (network) order. Strings are
    /// written as their byte count followed by the bytes in Encoding; the count is an Int32
    /// unless another integer type is named. Time is a time_t: Int32 seconds since BaseTime.
    /// </summary>
    public class BEMemoryStream : MemoryStream
    {
        public Encoding Encoding = Encoding.UTF8;

        public BEMemoryStream()
        {
        }

        public BEMemoryStream(byte[] buffer)
            : base(buffer)
        {
        }

        public BEMemoryStream(byte[] buffer, int index, int count)
            : base(buffer, index, count)
        {
        }

        private byte[] ReadBE(int size)
        {
            byte[] b = new byte[size];
            if (Read(b, 0, size) != size)
            {
                throw new EndOfStreamException();
            }
            if (BitConverter.IsLittleEndian)
            {
                Array.Reverse(b);
            }
            return b;
        }

        private void WriteBE(byte[] b)
        {
            if (BitConverter.IsLittleEndian)
            {
                Array.Reverse(b);
            }
            Write(b, 0, b.Length);
        }

        public bool ReadBoolean()
        {
            return ReadBE(1)[0] != 0;
        }

        public short ReadInt16()
        {
            return BitConverter.ToInt16(ReadBE(2), 0);
        }

        public ushort ReadUInt16()
        {
            return BitConverter.ToUInt16(ReadBE(2), 0);
        }

        public int ReadInt32()
        {
            return BitConverter.ToInt32(ReadBE(4), 0);
        }

        public DateTime ReadTimeT()
        {
            return Constants.BaseTime.AddSeconds(ReadInt32());
        }

        public string ReadStringAndLength()
        {
            return ReadStringAndLength(typeof(int));
        }

        public string ReadStringAndLength(Type lengthType)
        {
            int length;
            if (lengthType == typeof(byte))
            {
                length = ReadBE(1)[0];
            }
            else if (lengthType == typeof(short) || lengthType == typeof(ushort))
            {
                length = ReadUInt16();
            }
            else
            {
                length = ReadInt32();
            }
            if (length < 0 || length > Length - Position)
            {
                throw new InvalidDataException("String length exceeds the data.");
            }
            byte[] b = new byte[length];
            Read(b, 0, length);
            return Encoding.GetString(b);
        }

        public void WriteBoolean(bool value)
        {
            WriteByte(value ? (byte)1 : (byte)0);
        }

        public void WriteInt16(short value)
        {
            WriteBE(BitConverter.GetBytes(value));
        }

        public void WriteUInt16(ushort value)
        {
            WriteBE(BitConverter.GetBytes(value));
        }

        public void WriteInt32(params int[] values)
        {
            foreach (int value in values)
            {
                WriteBE(BitConverter.GetBytes(value));
            }
        }

        public void WriteBytes(params byte[] values)
        {
            Write(values, 0, values.Length);
        }

        public void WriteTimeT(DateTime time)
        {
            WriteInt32((int)(time - Constants.BaseTime).TotalSeconds);
        }

        public void WriteStringWithLength(string value)
        {
            WriteStringWithLength(value, typeof(int));
        }

        public void WriteStringWithLength(string value, Type lengthType)
        {
            byte[] b = Encoding.GetBytes(value ?? string.Empty);
            if (lengthType == typeof(byte))
            {
                WriteByte((byte)b.Length);
            }
            else if (lengthType == typeof(short) || lengthType == typeof(ushort))
            {
                WriteUInt16((ushort)b.Length);
            }
            else
            {
                WriteInt32(b.Length);
            }
            Write(b, 0, b.Length);
        }
    }
}
