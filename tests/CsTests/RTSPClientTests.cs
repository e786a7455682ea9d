using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using libRTSPClient;
using Xunit;

namespace CsTests
{
    public class RTSPClientTests
    {
        static readonly byte[] Sps = { 0x67, 0x42, 0x00, 0x1e, 0x95, 0xa8, 0x28, 0x0f, 0x64 };
        static readonly byte[] Pps = { 0x68, 0xce, 0x38, 0x80 };
        static readonly byte[] Pre = { 0, 0, 0, 1 };
        static readonly byte[] Idr = Enumerable.Range(0, 3000).Select(i => (byte)(i == 0 ? 0x65 : i)).ToArray();
        static readonly byte[] PSlice = { 0x41, 0x9a, 0x02, 0x03 };
        static readonly byte[] Pcmu = Enumerable.Repeat((byte)0xff, 160).ToArray();

        /// <summary>
        /// One-connection RTSP server on loopback: asks once for credentials (Digest or Basic), then
        /// on PLAY sends the IDR as three FU-A fragments, the P slice as a single NAL and a PCMU
        /// packet on the channels SETUP gave, each with an RTP header. Drop closes after that.
        /// </summary>
        internal class Server : IDisposable
        {
            readonly TcpListener _listener = new TcpListener(IPAddress.Loopback, 0);
            readonly string _scheme;
            readonly bool _drop;
            public readonly string Url;
            public readonly List<string> Requests = new List<string>();
            public readonly ManualResetEvent Done = new ManualResetEvent(false);

            public Server(string scheme, bool drop)
            {
                _scheme = scheme;
                _drop = drop;
                _listener.Start();
                Url = "rtsp://127.0.0.1:" + ((IPEndPoint)_listener.LocalEndpoint).Port + "/live";
                new Thread(Run) { IsBackground = true }.Start();
            }

            static string Md5(string s)
            {
                using (MD5 md5 = MD5.Create())
                    return BitConverter.ToString(md5.ComputeHash(Encoding.UTF8.GetBytes(s))).Replace("-", "").ToLowerInvariant();
            }

            bool Authorized(string method, string auth)
            {
                if (_scheme == "Basic")
                    return auth == "Basic " + Convert.ToBase64String(Encoding.UTF8.GetBytes("admin:1234"));
                Match m = Regex.Match(auth ?? "", "uri=\"([^\"]*)\".*response=\"([^\"]*)\"");
                return m.Success && m.Groups[2].Value ==
                    Md5(Md5("admin:cam:1234") + ":n0nce:" + Md5(method + ":" + m.Groups[1].Value));
            }

            static void Rtp(Stream s, int channel, bool marker, byte[] payload)
            {
                byte[] f = new byte[4 + 12 + payload.Length];
                f[0] = (byte)'$';
                f[1] = (byte)channel;
                f[2] = (byte)((12 + payload.Length) >> 8);
                f[3] = (byte)(12 + payload.Length);
                f[4] = 0x80;
                f[5] = (byte)((marker ? 0x80 : 0) | (channel == 0 ? 96 : 0));
                Buffer.BlockCopy(payload, 0, f, 16, payload.Length);
                s.Write(f, 0, f.Length);
            }

            void Run()
            {
                try
                {
                    using (TcpClient c = _listener.AcceptTcpClient())
                    {
                        NetworkStream s = c.GetStream();
                        s.ReadTimeout = 5000;
                        StreamReader r = new StreamReader(s, Encoding.ASCII);
                        var channels = new Dictionary<string, int>();
                        for (int n = 0; n < 12; n++)
                        {
                            string line = r.ReadLine();
                            if (line == null) break;
                            string[] req = line.Split(' ');
                            var h = new Dictionary<string, string>();
                            for (string l = r.ReadLine(); !string.IsNullOrEmpty(l); l = r.ReadLine())
                                h[l.Substring(0, l.IndexOf(':'))] = l.Substring(l.IndexOf(':') + 1).Trim();
                            lock (Requests) Requests.Add(req[0] + " " + req[1]);
                            string reply = "RTSP/1.0 200 OK\r\nCSeq: " + h["CSeq"] + "\r\n", body = "";
                            string auth;
                            h.TryGetValue("Authorization", out auth);
                            if (req[0] != "OPTIONS" && !Authorized(req[0], auth))
                                reply = "RTSP/1.0 401 Unauthorized\r\nCSeq: " + h["CSeq"] + "\r\nWWW-Authenticate: " +
                                    (_scheme == "Basic" ? "Basic realm=\"cam\"" : "Digest realm=\"cam\", nonce=\"n0nce\"") + "\r\n";
                            else if (req[0] == "DESCRIBE")
                            {
                                body = "v=0\r\no=- 1 1 IN IP4 127.0.0.1\r\ns=live\r\nt=0 0\r\na=control:*\r\n" +
                                    "m=video 0 RTP/AVP 96\r\na=rtpmap:96 H264/90000\r\n" +
                                    "a=fmtp:96 packetization-mode=1;sprop-parameter-sets=" +
                                    Convert.ToBase64String(Sps) + "," + Convert.ToBase64String(Pps) + "\r\na=control:trackID=1\r\n" +
                                    "m=audio 0 RTP/AVP 0\r\na=control:trackID=2\r\n";
                                reply += "Content-Base: " + Url + "/\r\nContent-Type: application/sdp\r\nContent-Length: " + body.Length + "\r\n";
                            }
                            else if (req[0] == "SETUP")
                            {
                                channels[req[1]] = int.Parse(Regex.Match(h["Transport"], @"interleaved=(\d+)").Groups[1].Value);
                                reply += "Session: 42;timeout=60\r\nTransport: " + h["Transport"] + "\r\n";
                            }
                            byte[] b = Encoding.ASCII.GetBytes(reply + "\r\n" + body);
                            s.Write(b, 0, b.Length);
                            if (req[0] == "PLAY")
                            {
                                int v = channels[Url + "/trackID=1"];
                                for (int i = 0; i < 3; i++)
                                {
                                    byte[] frag = new byte[2 + 1000];
                                    frag[0] = 0x7c;
                                    frag[1] = (byte)((i == 0 ? 0x80 : i == 2 ? 0x40 : 0) | 5);
                                    Buffer.BlockCopy(Idr, 1 + i * 1000, frag, 2, i == 2 ? 999 : 1000);
                                    Rtp(s, v, i == 2, i == 2 ? frag.Take(2 + 999).ToArray() : frag);
                                }
                                Rtp(s, v, true, PSlice);
                                if (channels.ContainsKey(Url + "/trackID=2"))
                                    Rtp(s, channels[Url + "/trackID=2"], false, Pcmu);
                                if (_drop) break;
                            }
                            if (req[0] == "TEARDOWN") break;
                        }
                    }
                }
                catch (IOException) { }
                finally
                {
                    Done.Set();
                }
            }

            public void Dispose()
            {
                _listener.Stop();
            }
        }

        class Client
        {
            public readonly CRTSPClient Rtsp = new CRTSPClient();
            public readonly List<SDPEventArgs> Sdp = new List<SDPEventArgs>();
            public readonly List<Tuple<IntPtr, byte[]>> Rtp = new List<Tuple<IntPtr, byte[]>>();
            public readonly List<int> Codes = new List<int>();
            public readonly AutoResetEvent Got = new AutoResetEvent(false);

            public Client(string url, string password, Func<SDPEventArgs, bool> receive)
            {
                Rtsp.SDPEvent += (s, e) => { e.Receive = receive(e); Sdp.Add(e); };
                Rtsp.RTPEvent += (s, e) =>
                {
                    byte[] b = new byte[e.length];
                    Marshal.Copy(e.data, b, 0, b.Length);
                    lock (Rtp) Rtp.Add(Tuple.Create(e.Subsession_id, b));
                    Got.Set();
                };
                Rtsp.RTSPEvent += (s, e) => { lock (Codes) Codes.Add(e.result_code); Got.Set(); };
                CRTSPClient.CClientInfo info = new CRTSPClient.CClientInfo();
                info.url = url;
                info.username = "admin";
                info.password = password;
                info.preHeader = Pre;
                Rtsp.Open(info);
            }

            public void WaitFor(Func<bool> done)
            {
                while (!done())
                    Assert.True(Got.WaitOne(5000), "timed out");
            }
        }

        [Theory]
        [InlineData("Digest")]
        [InlineData("Basic")]
        public void Play_RaisesSdpThenWholeNalsWithPreHeaderAndAudio_CloseTearsDown(string scheme)
        {
            using (Server srv = new Server(scheme, false))
            {
                Client c = new Client(srv.Url, "1234", e => true);
                c.WaitFor(() => { lock (c.Rtp) return c.Rtp.Count >= 3; });
                c.Rtsp.Close();
                Assert.True(srv.Done.WaitOne(5000));

                Assert.Equal(new[] { 200 }, c.Codes);
                Assert.Equal(2, c.Sdp.Count);
                Assert.Equal("video", c.Sdp[0].MediumName);
                Assert.Equal("H264", c.Sdp[0].CodecName);
                Assert.Equal(Convert.ToBase64String(Sps) + "," + Convert.ToBase64String(Pps), c.Sdp[0].SpropParameterSets);
                Assert.Equal("audio", c.Sdp[1].MediumName);
                Assert.Equal("PCMU", c.Sdp[1].CodecName);
                Assert.NotEqual(c.Sdp[0].Subsession_id, c.Sdp[1].Subsession_id);

                Assert.Equal(3, c.Rtp.Count);
                Assert.Equal(c.Sdp[0].Subsession_id, c.Rtp[0].Item1);
                Assert.Equal(Pre.Concat(Idr).ToArray(), c.Rtp[0].Item2);
                Assert.Equal(c.Sdp[0].Subsession_id, c.Rtp[1].Item1);
                Assert.Equal(Pre.Concat(PSlice).ToArray(), c.Rtp[1].Item2);
                Assert.Equal(c.Sdp[1].Subsession_id, c.Rtp[2].Item1);
                Assert.Equal(Pcmu, c.Rtp[2].Item2);
                Assert.Equal("TEARDOWN " + srv.Url + "/", srv.Requests.Last());
            }
        }

        [Fact]
        public void WrongPassword_RaisesLoginFailed401_AndNoMedia()
        {
            using (Server srv = new Server("Digest", false))
            {
                Client c = new Client(srv.Url, "wrong", e => true);
                c.WaitFor(() => { lock (c.Codes) return c.Codes.Count >= 1; });
                c.Rtsp.Close();
                Assert.Equal(new[] { 401 }, c.Codes);
                Assert.Empty(c.Rtp);
                Assert.DoesNotContain(srv.Requests, x => x.StartsWith("SETUP"));
            }
        }

        [Fact]
        public void OnlyReceivedSubsessionsAreSetUp_LostConnectionRaisesFailureAfterLogin()
        {
            using (Server srv = new Server("Digest", true))
            {
                Client c = new Client(srv.Url, "1234", e => e.MediumName == "video");
                c.WaitFor(() => { lock (c.Codes) return c.Codes.Count >= 2; });
                c.Rtsp.Close();
                Assert.Equal(new[] { 200, -1 }, c.Codes);
                Assert.Equal(new[] { "SETUP " + srv.Url + "/trackID=1" }, srv.Requests.Where(x => x.StartsWith("SETUP")));
                Assert.Equal(2, c.Rtp.Count);
                Assert.All(c.Rtp, x => Assert.Equal(c.Sdp[0].Subsession_id, x.Item1));
            }
        }
    }
}
