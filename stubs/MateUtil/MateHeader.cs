// Stand-in for MateUtil.MateHeader from the MATE analytics engine's client library, which can't be
// had here. It reads the 32-byte header that leads every MATE message on the socket: Int32 sync
// word (1172), Int32 size of the XML text that follows, Int32 size of the binary data after the
// XML, all little-endian, then 20 reserved bytes.
using System;

namespace MateUtil
{
    public class MateHeader
    {
        private int _sync;
        private int _xmlSize;
        private int _binaryDataSize;

        /// <summary>
        /// Takes the header from the first 32 bytes of buffer.
        /// </summary>
        public void Set(byte[] buffer)
        {
            _sync = BitConverter.ToInt32(buffer, 0);
            _xmlSize = BitConverter.ToInt32(buffer, 4);
            _binaryDataSize = BitConverter.ToInt32(buffer, 8);
        }

        public int GetSync()
        {
            return _sync;
        }

        public int GetXmlSize()
        {
            return _xmlSize;
        }

        public int GetBinaryDataSize()
        {
            return _binaryDataSize;
        }
    }
}
