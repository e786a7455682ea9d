// Stand-in for the recorder's outside audio library TxAudioLib. CAdpcm is the
// libAudioCodec.clsAdpcm under the name AlneNix uses; the others carry audio to the sound card,
// which this machine does not have: WaveOutPlayer takes the buffers at the playing rate and
// drops them.
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Threading;

namespace TxAudioLib
{
    public class CAdpcm : libAudioCodec.clsAdpcm
    {
        public CAdpcm(byte bps) : base(bps)
        {
        }
    }

    public delegate void BufferFillEventHandler(IntPtr data, int size);

    public class WaveFormat
    {
        public short wFormatTag = 1;
        public short nChannels;
        public int nSamplesPerSec;
        public int nAvgBytesPerSec;
        public short nBlockAlign;
        public short wBitsPerSample;

        public WaveFormat(int rate, int bits, int channels)
        {
            nChannels = (short)channels;
            nSamplesPerSec = rate;
            wBitsPerSample = (short)bits;
            nBlockAlign = (short)(channels * bits / 8);
            nAvgBytesPerSec = rate * nBlockAlign;
        }
    }

    /// <summary>
    /// Asks fillProc for one buffer of bufferSize bytes each time the previous one would have
    /// played out.
    /// </summary>
    public class WaveOutPlayer : IDisposable
    {
        private readonly BufferFillEventHandler _fillProc;
        private readonly int _bufferSize;
        private readonly int _bufferMs;
        private volatile bool _playing = true;
        private readonly Thread _thread;

        public WaveOutPlayer(int device, WaveFormat format, int bufferSize, int bufferCount, BufferFillEventHandler fillProc)
        {
            _fillProc = fillProc;
            _bufferSize = bufferSize;
            _bufferMs = Math.Max(1, bufferSize * 1000 / format.nAvgBytesPerSec);
            _thread = new Thread(Play);
            _thread.IsBackground = true;
            _thread.Start();
        }

        private void Play()
        {
            IntPtr buf = Marshal.AllocHGlobal(_bufferSize);
            try
            {
                while (_playing)
                {
                    _fillProc(buf, _bufferSize);
                    Thread.Sleep(_bufferMs);
                }
            }
            finally
            {
                Marshal.FreeHGlobal(buf);
            }
        }

        public void Dispose()
        {
            _playing = false;
            if (_thread != Thread.CurrentThread)
            {
                _thread.Join();
            }
        }
    }

    /// <summary>
    /// A first-in first-out byte stream: Write appends, Read takes from the front.
    /// </summary>
    public class FifoStream : Stream
    {
        private readonly MemoryStream _buf = new MemoryStream();
        private long _readPos;

        public override bool CanRead { get { return true; } }
        public override bool CanSeek { get { return false; } }
        public override bool CanWrite { get { return true; } }
        public override long Length { get { lock (_buf) { return _buf.Length - _readPos; } } }
        public override long Position { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }

        /// <summary>
        /// Drops whatever has not been read.
        /// </summary>
        public override void Flush()
        {
            lock (_buf)
            {
                _buf.SetLength(0);
                _readPos = 0;
            }
        }

        public override int Read(byte[] buffer, int offset, int count)
        {
            lock (_buf)
            {
                _buf.Position = _readPos;
                int n = _buf.Read(buffer, offset, count);
                _readPos += n;
                if (_readPos == _buf.Length)
                {
                    _buf.SetLength(0);
                    _readPos = 0;
                }
                return n;
            }
        }

        public override void Write(byte[] buffer, int offset, int count)
        {
            lock (_buf)
            {
                _buf.Position = _buf.Length;
                _buf.Write(buffer, offset, count);
            }
        }

        public override long Seek(long offset, SeekOrigin origin) { throw new NotSupportedException(); }
        public override void SetLength(long value) { throw new NotSupportedException(); }
    }
}
