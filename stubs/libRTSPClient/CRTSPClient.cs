// Stand-in for the outside RTSP client library libRTSPClient: the declarations CRTSPLive555
// uses. The session itself (RTSP over TCP with interleaved RTP) is not written yet.
using System;

namespace libRTSPClient
{
    public class CRTSPClient
    {
        public delegate void SDPEventDelegate(CRTSPClient sender, SDPEventArgs e);
        public delegate void RTSPEventDelegate(CRTSPClient sender, RTSPEventArgs e);
        public delegate void RTPEventDelegate(CRTSPClient sender, RTPEventArgs e);

        public event SDPEventDelegate SDPEvent;
        public event RTSPEventDelegate RTSPEvent;
        public event RTPEventDelegate RTPEvent;

        public class CClientInfo
        {
            public string url;
            public string username;
            public string password;
            public bool tcpInterleaved;
            /// <summary>
            /// Put in front of every RTP payload handed on.
            /// </summary>
            public byte[] preHeader;
        }

        public void Open(CClientInfo info)
        {
            throw new NotImplementedException();
        }

        public void Close()
        {
        }
    }

    public class SDPEventArgs : EventArgs
    {
        public string MediumName;
        public string CodecName;
        public string SpropParameterSets;
        public IntPtr Subsession_id;
        /// <summary>
        /// Set by the handler to receive this subsession.
        /// </summary>
        public bool Receive;
    }

    public class RTSPEventArgs : EventArgs
    {
        public int result_code;
    }

    public class RTPEventArgs : EventArgs
    {
        public IntPtr Subsession_id;
        public IntPtr data;
        public int length;
    }
}
