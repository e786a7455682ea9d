// Replacement for libRTSPClient, the outside RTSP client library that AlneNix's CRTSPLive555 uses and
// that can't be had here; only the members CRTSPLive555 calls. Open starts a background thread that
// speaks RTSP over TCP: OPTIONS, DESCRIBE (a 401 is answered once with Basic or Digest from
// username/password), SDPEvent for each m= section of the SDP, SETUP of each subsession whose
// handler set Receive, PLAY. It then reads the RTP packets interleaved on the same connection ('$'
// frames), strips the RTP header and raises RTPEvent: H.264 payloads (single NAL, STAP-A, FU-A put
// back together) as whole NAL units with preHeader in front, other payloads (audio) as they come.
// RTSPEvent gives 200 once PLAY succeeds, else the failing status code (401 for a wrong password),
// or -1 when the connection fails or is lost. Close sends TEARDOWN and ends the thread.
// RTP always comes interleaved on the RTSP connection, also when tcpInterleaved is false: that is
// the simplest way that works (no UDP ports to open).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace libRTSPClient
{
    public class SDPEventArgs : EventArgs
    {
        public IntPtr Subsession_id;
        public string MediumName;
        public string CodecName;
        public string SpropParameterSets;
        /// <summary>Set by the handler to have the subsession set up and played.</summary>
        public bool Receive;
    }

    public class RTSPEventArgs : EventArgs
    {
        public int result_code;
    }

    public class RTPEventArgs : EventArgs
    {
        public IntPtr Subsession_id;
        /// <summary>Valid only during the event.</summary>
        public IntPtr data;
        public int length;
    }

    public class CRTSPClient
    {
        public delegate void RTPEventDelegate(CRTSPClient sender, RTPEventArgs e);
        public delegate void RTSPEventDelegate(CRTSPClient sender, RTSPEventArgs e);
        public delegate void SDPEventDelegate(CRTSPClient sender, SDPEventArgs e);
        public event RTPEventDelegate RTPEvent;
        public event RTSPEventDelegate RTSPEvent;
        public event SDPEventDelegate SDPEvent;

        public class CClientInfo
        {
            public string url;
            public string username;
            public string password;
            public bool tcpInterleaved;
            public byte[] preHeader;
        }

        private class Subsession
        {
            public IntPtr id;
            public string medium, codec = "", sprop, control;
            public int channel = -1;
            public MemoryStream fu;
        }

        private CClientInfo _info;
        private TcpClient _tcp;
        private NetworkStream _stream;
        private Stream _in;
        private Thread _thread;
        private volatile bool _closing;
        private readonly object _sendLock = new object();
        private int _cseq;
        private string _session;
        private int _timeout = 60;
        private string _authScheme, _realm, _nonce;
        private string _baseUrl, _playUrl;
        private readonly List<Subsession> _subsessions = new List<Subsession>();

        public void Open(CClientInfo info)
        {
            _info = info;
            _closing = false;
            _tcp = new TcpClient();
            _thread = new Thread(Run);
            _thread.IsBackground = true;
            _thread.Start();
        }

        public void Close()
        {
            _closing = true;
            try
            {
                if (_session != null && _stream != null) Send("TEARDOWN", _playUrl, null);
            }
            catch (Exception) { }
            if (_tcp != null) _tcp.Close();
            if (_thread != null && _thread != Thread.CurrentThread) _thread.Join(3000);
            _thread = null;
        }

        private void Run()
        {
            int code = -1;
            try
            {
                Uri uri = new Uri(_info.url);
                _tcp.Connect(uri.Host, uri.Port > 0 ? uri.Port : 554);
                _stream = _tcp.GetStream();
                _in = new BufferedStream(_stream);
                Dictionary<string, string> h;
                string body;
                code = Request("OPTIONS", _info.url, null, out h, out body);
                if (code == 200) code = Request("DESCRIBE", _info.url, "Accept: application/sdp\r\n", out h, out body);
                if (code == 200)
                {
                    _baseUrl = h.ContainsKey("content-base") ? h["content-base"]
                        : h.ContainsKey("content-location") ? h["content-location"] : _info.url;
                    _playUrl = ControlUrl(ParseSdp(body));
                    int n = 0;
                    foreach (Subsession s in _subsessions)
                    {
                        SDPEventArgs e = new SDPEventArgs();
                        e.Subsession_id = s.id;
                        e.MediumName = s.medium;
                        e.CodecName = s.codec;
                        e.SpropParameterSets = s.sprop;
                        if (SDPEvent != null) SDPEvent(this, e);
                        if (!e.Receive || _closing) continue;
                        int ch = 2 * n++;
                        code = Request("SETUP", ControlUrl(s.control),
                            "Transport: RTP/AVP/TCP;unicast;interleaved=" + ch + "-" + (ch + 1) + "\r\n", out h, out body);
                        if (code != 200) break;
                        Match m = Regex.Match(h.ContainsKey("transport") ? h["transport"] : "", @"interleaved=(\d+)");
                        s.channel = m.Success ? int.Parse(m.Groups[1].Value) : ch;
                        if (h.ContainsKey("session"))
                        {
                            string[] parts = h["session"].Split(';');
                            _session = parts[0].Trim();
                            m = Regex.Match(h["session"], @"timeout=(\d+)");
                            if (m.Success) _timeout = int.Parse(m.Groups[1].Value);
                        }
                    }
                }
                if (code == 200) code = Request("PLAY", _playUrl, "Range: npt=0.000-\r\n", out h, out body);
                if (code == 200 && !_closing)
                {
                    RaiseRTSPEvent(200);
                    code = -1;
                    ReadLoop();
                }
            }
            catch (Exception) { }
            if (!_closing) RaiseRTSPEvent(code);
        }

        private void RaiseRTSPEvent(int code)
        {
            RTSPEventArgs e = new RTSPEventArgs();
            e.result_code = code;
            if (RTSPEvent != null) RTSPEvent(this, e);
        }

        /// <summary>
        /// Reads '$' frames until the connection ends; RTSP replies met on the way (keep-alive,
        /// TEARDOWN) are read and dropped. An OPTIONS every half session timeout keeps the session.
        /// </summary>
        private void ReadLoop()
        {
            DateTime keepAlive = DateTime.Now.AddSeconds(_timeout / 2);
            Dictionary<string, string> h;
            string body;
            while (!_closing)
            {
                int b = ReadByte();
                if (b == '\r' || b == '\n') continue;
                if (b != '$')
                {
                    ReadResponse((char)b + ReadLine(), out h, out body);
                    continue;
                }
                byte[] head = ReadFully(3);
                byte[] pkt = ReadFully((head[1] << 8) | head[2]);
                Subsession s = _subsessions.Find(x => x.channel == head[0]);
                if (s != null) OnRTP(s, pkt);
                if (DateTime.Now > keepAlive)
                {
                    Send("OPTIONS", _info.url, null);
                    keepAlive = DateTime.Now.AddSeconds(_timeout / 2);
                }
            }
        }

        private void OnRTP(Subsession s, byte[] p)
        {
            if (p.Length < 12) return;
            int off = 12 + (p[0] & 0x0f) * 4;
            int end = p.Length;
            if ((p[0] & 0x20) != 0) end -= p[end - 1];
            if ((p[0] & 0x10) != 0 && off + 4 <= end) off += 4 + ((p[off + 2] << 8) | p[off + 3]) * 4;
            if (off >= end) return;
            if (s.codec != "H264")
            {
                RaiseRTPEvent(s, p, off, end - off, false);
                return;
            }
            int type = p[off] & 0x1f;
            if (type >= 1 && type <= 23)
                RaiseRTPEvent(s, p, off, end - off, true);
            else if (type == 24)
            {
                // STAP-A: 16-bit size, then the NAL unit, repeated.
                for (int i = off + 1; i + 2 <= end; )
                {
                    int n = (p[i] << 8) | p[i + 1];
                    i += 2;
                    if (i + n > end) break;
                    RaiseRTPEvent(s, p, i, n, true);
                    i += n;
                }
            }
            else if (type == 28 && off + 2 <= end)
            {
                // FU-A: the NAL header is F/NRI of the indicator and the type of the FU header.
                byte fu = p[off + 1];
                if ((fu & 0x80) != 0)
                {
                    s.fu = new MemoryStream();
                    s.fu.WriteByte((byte)((p[off] & 0xe0) | (fu & 0x1f)));
                }
                if (s.fu == null) return;
                s.fu.Write(p, off + 2, end - off - 2);
                if ((fu & 0x40) != 0)
                {
                    byte[] nal = s.fu.ToArray();
                    s.fu = null;
                    RaiseRTPEvent(s, nal, 0, nal.Length, true);
                }
            }
        }

        private void RaiseRTPEvent(Subsession s, byte[] src, int off, int len, bool withPreHeader)
        {
            byte[] pre = withPreHeader && _info.preHeader != null ? _info.preHeader : new byte[0];
            byte[] buf = new byte[pre.Length + len];
            Buffer.BlockCopy(pre, 0, buf, 0, pre.Length);
            Buffer.BlockCopy(src, off, buf, pre.Length, len);
            GCHandle gc = GCHandle.Alloc(buf, GCHandleType.Pinned);
            try
            {
                RTPEventArgs e = new RTPEventArgs();
                e.Subsession_id = s.id;
                e.data = gc.AddrOfPinnedObject();
                e.length = buf.Length;
                if (RTPEvent != null) RTPEvent(this, e);
            }
            finally
            {
                gc.Free();
            }
        }

        /// <summary>Fills the subsessions from the SDP; returns the session-level a=control.</summary>
        private string ParseSdp(string sdp)
        {
            Subsession s = null;
            string sessionControl = null;
            foreach (string raw in sdp.Split('\n'))
            {
                string line = raw.Trim();
                if (line.StartsWith("m="))
                {
                    string[] f = line.Substring(2).Split(' ');
                    s = new Subsession();
                    s.id = new IntPtr(_subsessions.Count + 1);
                    s.medium = f[0];
                    string pt = f.Length > 3 ? f[3] : "";
                    s.codec = pt == "0" ? "PCMU" : pt == "8" ? "PCMA" : "";
                    _subsessions.Add(s);
                }
                else if (line.StartsWith("a=control:"))
                {
                    if (s == null) sessionControl = line.Substring(10);
                    else s.control = line.Substring(10);
                }
                else if (s != null && line.StartsWith("a=rtpmap:"))
                {
                    string v = line.Substring(9);
                    s.codec = v.Substring(v.IndexOf(' ') + 1).Split('/')[0].ToUpperInvariant();
                }
                else if (s != null && line.StartsWith("a=fmtp:"))
                {
                    Match m = Regex.Match(line, @"sprop-parameter-sets=([^;\s]*)");
                    if (m.Success) s.sprop = m.Groups[1].Value;
                }
            }
            return sessionControl;
        }

        private string ControlUrl(string control)
        {
            if (string.IsNullOrEmpty(control) || control == "*") return _baseUrl;
            if (control.StartsWith("rtsp://", StringComparison.OrdinalIgnoreCase)) return control;
            return _baseUrl.EndsWith("/") ? _baseUrl + control : _baseUrl + "/" + control;
        }

        /// <summary>Sends the request and reads its reply; a 401 is answered once with credentials.</summary>
        private int Request(string method, string url, string extra, out Dictionary<string, string> headers, out string body)
        {
            for (int attempt = 0; ; attempt++)
            {
                Send(method, url, extra);
                int code = ReadResponse(ReadLine(), out headers, out body);
                if (code != 401 || attempt > 0 || !headers.ContainsKey("www-authenticate")) return code;
                string[] list = headers["www-authenticate"].Split('\n');
                string c = Array.Find(list, x => x.StartsWith("Digest", StringComparison.OrdinalIgnoreCase)) ?? list[0];
                _authScheme = c.StartsWith("Digest", StringComparison.OrdinalIgnoreCase) ? "Digest" : "Basic";
                _realm = Regex.Match(c, "\\brealm=\"([^\"]*)\"").Groups[1].Value;
                _nonce = Regex.Match(c, "\\bnonce=\"([^\"]*)\"").Groups[1].Value;
            }
        }

        private void Send(string method, string url, string extra)
        {
            lock (_sendLock)
            {
                StringBuilder sb = new StringBuilder();
                sb.Append(method).Append(' ').Append(url).Append(" RTSP/1.0\r\n");
                sb.Append("CSeq: ").Append(++_cseq).Append("\r\n");
                sb.Append("User-Agent: libRTSPClient\r\n");
                if (_session != null) sb.Append("Session: ").Append(_session).Append("\r\n");
                if (_authScheme == "Basic")
                    sb.Append("Authorization: Basic ")
                        .Append(Convert.ToBase64String(Encoding.UTF8.GetBytes(_info.username + ":" + _info.password))).Append("\r\n");
                else if (_authScheme == "Digest")
                {
                    string ha1 = Md5(_info.username + ":" + _realm + ":" + _info.password);
                    string response = Md5(ha1 + ":" + _nonce + ":" + Md5(method + ":" + url));
                    sb.Append("Authorization: Digest username=\"").Append(_info.username).Append("\", realm=\"").Append(_realm)
                        .Append("\", nonce=\"").Append(_nonce).Append("\", uri=\"").Append(url)
                        .Append("\", response=\"").Append(response).Append("\"\r\n");
                }
                if (extra != null) sb.Append(extra);
                sb.Append("\r\n");
                byte[] b = Encoding.UTF8.GetBytes(sb.ToString());
                _stream.Write(b, 0, b.Length);
            }
        }

        private static string Md5(string s)
        {
            using (MD5 md5 = MD5.Create())
            {
                byte[] hash = md5.ComputeHash(Encoding.UTF8.GetBytes(s));
                return BitConverter.ToString(hash).Replace("-", "").ToLowerInvariant();
            }
        }

        private int ReadResponse(string status, out Dictionary<string, string> headers, out string body)
        {
            headers = new Dictionary<string, string>();
            for (string line = ReadLine(); line.Length > 0; line = ReadLine())
            {
                int i = line.IndexOf(':');
                if (i < 0) continue;
                string k = line.Substring(0, i).Trim().ToLowerInvariant();
                string v = line.Substring(i + 1).Trim();
                headers[k] = headers.ContainsKey(k) ? headers[k] + "\n" + v : v;
            }
            int len = headers.ContainsKey("content-length") ? int.Parse(headers["content-length"]) : 0;
            body = Encoding.UTF8.GetString(ReadFully(len));
            string[] parts = status.Split(' ');
            int code;
            return parts.Length > 1 && int.TryParse(parts[1], out code) ? code : -1;
        }

        private int ReadByte()
        {
            int b = _in.ReadByte();
            if (b < 0) throw new IOException("connection closed");
            return b;
        }

        private string ReadLine()
        {
            StringBuilder sb = new StringBuilder();
            for (int b = ReadByte(); b != '\n'; b = ReadByte())
                if (b != '\r') sb.Append((char)b);
            return sb.ToString();
        }

        private byte[] ReadFully(int n)
        {
            byte[] buf = new byte[n];
            for (int got = 0; got < n; )
            {
                int r = _in.Read(buf, got, n - got);
                if (r <= 0) throw new IOException("connection closed");
                got += r;
            }
            return buf;
        }
    }
}
