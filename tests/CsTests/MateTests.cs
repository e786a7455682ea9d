using System;
using System.Drawing;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml;
using libMATE;
using libTools;
using Xunit;

namespace CsTests
{
    public class MateTests
    {
        const string AlarmXml =
            "<AlarmEventStartMsg><TimeStamp>100</TimeStamp><Type>Loitering</Type>" +
            "<Point><X>10</X><Y>20</Y></Point>" +
            "<Rect><UpLeft><X>1</X><Y>2</Y></UpLeft><DownRight><X>30</X><Y>40</Y></DownRight></Rect>" +
            "<FeedID><FeedNumber>3</FeedNumber></FeedID><AlarmName>44006F006F007200</AlarmName>" +
            "<LayoutSize>3</LayoutSize><LayoutHeaderSize>2</LayoutHeaderSize></AlarmEventStartMsg>";

        static IMateParser Parse(string xml)
        {
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(xml);
            CMateEvent ev = new CMateEvent();
            ev.SetXmlDoc(doc);
            return ev.Message;
        }

        [Fact]
        public void ParsesAlarmEventStartXml()
        {
            CAlarmEventStartMsg msg = Assert.IsType<CAlarmEventStartMsg>(Parse(AlarmXml));
            Assert.Equal(Constants.BaseTime.AddSeconds(100), msg.TimeStamp);
            Assert.Equal(MateAlarmTypes.Loitering, msg.Type);
            Assert.Equal(new Point(10, 20), msg.Point);
            Assert.Equal(Rectangle.FromLTRB(1, 2, 30, 40), msg.Rect);
            Assert.Equal(3, msg.FeedID.FeedNumber);
            Assert.Equal("Door", msg.AlarmName);
        }

        [Fact]
        public void StatusMsgWithOneFeedListsIt()
        {
            CStatusMsg msg = Assert.IsType<CStatusMsg>(Parse(
                "<StatusMsg><DeviceName>dvr</DeviceName><Feed><FeedNumber>7</FeedNumber></Feed></StatusMsg>"));
            Assert.Equal("dvr", msg.DeviceName);
            Assert.Equal(7, Assert.Single(msg.Feed).FeedNumber);
        }

        [Fact]
        public void TxAlarmStartWithoutLayoutReadsBack()
        {
            CAlarmEventStartMsg msg = new CAlarmEventStartMsg();
            msg.DeviceAlarmID = "a1";
            msg.FeedID.FeedNumber = 2;
            msg.Type = MateAlarmTypes.VMD;
            msg.TimeStamp = Constants.BaseTime.AddSeconds(5000);
            msg.Rect = Rectangle.FromLTRB(1, 2, 3, 4);
            msg.jpegBuffer = new byte[] { 0xFF, 0xD8, 0xFF };
            CTxMateAlarmEventStartMsg tx = new CTxMateAlarmEventStartMsg(msg) { VideoSize = new Size(704, 576) };
            byte[] packet = tx.WriteToTxPacket();

            CTxMateAlarmEventStartMsg back = Assert.IsType<CTxMateAlarmEventStartMsg>(CTxMateParser.Parsing(packet, 0, packet.Length));
            Assert.Equal("a1", back.Message.DeviceAlarmID);
            Assert.Equal(2, back.Message.FeedID.FeedNumber);
            Assert.Equal(MateAlarmTypes.VMD, back.Message.Type);
            Assert.Equal(msg.TimeStamp, back.Message.TimeStamp);
            Assert.Equal(msg.Rect, back.Message.Rect);
            Assert.Equal(new Size(704, 576), back.VideoSize);
            Assert.Equal(msg.jpegBuffer, back.Message.jpegBuffer);
            Assert.Null(back.Message.layoutBuffer);
        }

        [Fact]
        public void TxAlarmStopReadsBack()
        {
            CAlarmEventStopMsg msg = new CAlarmEventStopMsg();
            msg.FeedID.DeviceAlarmID = "a1";
            msg.FeedID.CustomerNumber = 9;
            msg.TimeStamp = Constants.BaseTime.AddSeconds(60);
            byte[] packet = new CTxMateAlarmEventStopMsg(msg).WriteToTxPacket();

            CTxMateAlarmEventStopMsg back = Assert.IsType<CTxMateAlarmEventStopMsg>(CTxMateParser.Parsing(packet, 0, packet.Length));
            Assert.Equal("a1", back.Message.FeedID.DeviceAlarmID);
            Assert.Equal(9, back.Message.FeedID.CustomerNumber);
            Assert.Equal(msg.TimeStamp, back.Message.TimeStamp);
        }

        static int FreePort()
        {
            TcpListener l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        /// <summary>
        /// CMate starts listening on its own thread, so the first tries may be refused.
        /// </summary>
        static TcpClient Connect(int port)
        {
            for (int i = 0; ; i++)
            {
                try
                {
                    return new TcpClient("127.0.0.1", port);
                }
                catch (SocketException)
                {
                    if (i == 100) throw;
                    Thread.Sleep(100);
                }
            }
        }

        static byte[] Header(int sync, int xmlSize, int binarySize)
        {
            byte[] h = new byte[32];
            BitConverter.GetBytes(sync).CopyTo(h, 0);
            BitConverter.GetBytes(xmlSize).CopyTo(h, 4);
            BitConverter.GetBytes(binarySize).CopyTo(h, 8);
            return h;
        }

        [Fact]
        public void CMateReceivesAlarmWithImageAndLayout()
        {
            CMate mate = new CMate();
            CMateEvent received = null;
            ManualResetEvent arrived = new ManualResetEvent(false);
            // The client writes at once; a slow Accepted handler must still see the message.
            mate.Accepted += (s, ss) =>
            {
                Thread.Sleep(300);
                ss.DataArrival += (s2, ev) => { received = ev; arrived.Set(); };
            };
            int port = FreePort();
            mate.Start(port);
            try
            {
                byte[] xml = Encoding.ASCII.GetBytes(AlarmXml);
                byte[] binary = { 1, 2, 3, 4, 5, 6, 7, 8, 9, 10 };
                using (TcpClient client = Connect(port))
                {
                    NetworkStream ns = client.GetStream();
                    ns.Write(Header(1172, xml.Length, binary.Length), 0, 32);
                    ns.Write(xml, 0, xml.Length);
                    ns.Write(binary, 0, binary.Length);
                    Assert.True(arrived.WaitOne(10000));
                }
                CAlarmEventStartMsg msg = Assert.IsType<CAlarmEventStartMsg>(received.Message);
                Assert.Equal("Door", msg.AlarmName);
                Assert.Equal(binary, msg.jpegBuffer);
                Assert.Equal(new byte[] { 6, 7, 8 }, msg.layoutBuffer);
            }
            finally
            {
                mate.Stop();
            }
        }

        [Fact]
        public void CMateDropsClientWithWrongSyncOrBadXml()
        {
            CMate mate = new CMate();
            int port = FreePort();
            mate.Start(port);
            try
            {
                using (TcpClient client = Connect(port))
                {
                    NetworkStream ns = client.GetStream();
                    ns.ReadTimeout = 10000;
                    ns.Write(Header(1171, 10, 0), 0, 32);
                    Assert.Equal(0, ns.Read(new byte[1], 0, 1));
                }
                using (TcpClient client = Connect(port))
                {
                    NetworkStream ns = client.GetStream();
                    ns.ReadTimeout = 10000;
                    byte[] xml = Encoding.ASCII.GetBytes("<StatusMsg>");
                    ns.Write(Header(1172, xml.Length, 0), 0, 32);
                    ns.Write(xml, 0, xml.Length);
                    Assert.Equal(0, ns.Read(new byte[1], 0, 1));
                }
            }
            finally
            {
                mate.Stop();
            }
        }

        [Fact]
        public void CMateListensOnceItsBusyPortIsFree()
        {
            TcpListener other = new TcpListener(IPAddress.Any, 0);
            other.Start();
            int port = ((IPEndPoint)other.LocalEndpoint).Port;
            CMate mate = new CMate();
            ManualResetEvent closed = new ManualResetEvent(false);
            mate.Closed += (s, e) => closed.Set();
            mate.Start(port);
            Assert.True(closed.WaitOne(10000));
            other.Stop();
            mate.Start(port);
            try
            {
                Connect(port).Close();
            }
            finally
            {
                mate.Stop();
            }
        }
    }
}
