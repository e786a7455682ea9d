using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace AlneNix
{
    /// <summary>
    /// The discovery socket on one NIC: bound to the NIC's address and port 6750, it sends
    /// packets and raises each packet it receives, parsed, until it is closed.
    /// </summary>
    public class CBroadCastUDP : IDisposable
    {
        public delegate void EH_DeviceResponse(CBroadCastUDP sender, CTxUDPParser.ResponseInfo info);
        public delegate void EH_Closed(CBroadCastUDP sender);
        public event EH_DeviceResponse OnDeviceResponse;
        public event EH_Closed OnClosed;

        public string name;
        private CNICInfo _NIC;
        private Socket _socket;
        private Thread _thread;

        public CNICInfo NIC
        {
            get { return _NIC; }
        }

        public bool IsBound
        {
            get { return _socket.IsBound; }
        }

        public CBroadCastUDP(CNICInfo nic)
        {
            _NIC = nic;
            _socket = new Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp);
            _socket.EnableBroadcast = true;
            _socket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            try
            {
                _socket.Bind(nic.bindEP);
            }
            catch (SocketException ex)
            {
                CLog.WriteLine(CLog.LogType.Error, "CBroadCastUDP bind {0}: {1}", nic.bindEP, ex.Message);
            }
        }

        public void Start()
        {
            _thread = new Thread(ReceiveProc);
            _thread.IsBackground = true;
            _thread.Name = "BroadCast UDP " + name;
            _thread.Start();
        }

        public void Send(List<byte[]> bufs, EndPoint ep)
        {
            try
            {
                foreach (byte[] buf in bufs)
                {
                    _socket.SendTo(buf, ep);
                }
            }
            catch (Exception ex)
            {
                CLog.WriteLine(CLog.LogType.Error, "CBroadCastUDP send to {0}: {1}", ep, ex.Message);
            }
        }

        private void ReceiveProc()
        {
            byte[] buf = new byte[1500];
            while (true)
            {
                EndPoint remote = new IPEndPoint(IPAddress.Any, 0);
                int n;
                try
                {
                    n = _socket.ReceiveFrom(buf, ref remote);
                }
                catch (Exception)
                {
                    break;
                }
                CTxUDPParser.ResponseInfo info = CTxUDPParser.Parse(buf, n);
                if (info != null && OnDeviceResponse != null)
                {
                    try
                    {
                        OnDeviceResponse(this, info);
                    }
                    catch (Exception ex)
                    {
                        CLog.WriteLine(CLog.LogType.Execption, "CBroadCastUDP::ReceiveProc {0}", ex.Message);
                    }
                }
            }
            if (OnClosed != null)
            {
                OnClosed(this);
            }
        }

        public void Dispose()
        {
            _socket.Close();
        }
    }
}
