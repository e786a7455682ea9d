/*
 * Finds a network interface, binds one UDP broadcast socket on it, and uses that socket to
 * discover devices and answer their discovery traffic on port 6750. CheckBind creates the socket
 * and wires its events. The public Query and Response methods build a command with CTxUDPCmd and
 * send it either to the broadcast address or to one endpoint. Incoming packets arrive through
 * udp_OnDeviceResponse, which answers some requests itself and forwards others through
 * OnDeviceResponse. _bcUDPLock guards _bcUDP, which udp_OnClosed and Dispose clear, so each send
 * checks it for null first.
 */
using System;
using System.Collections.Generic;
using TxStruct;
using libTools;
using System.Threading;

namespace AlneNix
{
    public  class CBroadCastMgr : IDisposable
    {
        /// <summary>
        /// Used as the port of the broadcast endpoint and also as the destination port for direct
        /// replies to a querying device.
        /// </summary>
        private const int SENDPORT_ = 6750;
        private List<CNICInfo> _NICs;
        /// <summary>
        /// Raised only for the response kinds that udp_OnDeviceResponse forwards. While it has no
        /// subscriber, incoming packets are ignored entirely, including queries that would
        /// otherwise be answered here.
        /// </summary>
        public event EH_DeviceResponse OnDeviceResponse;
        public delegate void EH_DeviceResponse(CNICInfo nic,CTxUDPParser.ResponseInfo info);

        /// <summary>
        /// Device type ID written into every query and alive command built here.
        /// </summary>
        private CTxUDPDefine.TypeIDs _DeviceTypeID;
        private System.Net.EndPoint _epBroadCast = new System.Net.IPEndPoint(System.Net.IPAddress.Broadcast,SENDPORT_);
        private CBroadCastUDP _bcUDP;
        /// <summary>
        /// Lock object for every read and replacement of _bcUDP. Monitor locks are reentrant, so
        /// QueryNow and the Response methods can hold it and still call BroadCast, which takes it
        /// again.
        /// </summary>
        private byte[] _bcUDPLock = new byte[1];
        private bool _IsResponseAlive;
        private bool _disposed;
        /// <summary>
        /// 回應設備廣播時，是否需回應設備當前的廣播
        /// </summary>
        public bool IsResponseAlive { get => _IsResponseAlive; set => _IsResponseAlive = value; }
        /// <summary>
        /// Settings of the bound interface from CMachine. It is assigned in the same step that
        /// creates _bcUDP and supplies the IP, gateway and DHCP values for ResponseAliveEx.
        /// </summary>
        private NICInfo _nic;
        /// <summary>
        /// Binds at once. If no interface is found, _bcUDP stays null and every send method does
        /// nothing until a later CheckBind succeeds.
        /// </summary>
        public CBroadCastMgr(CTxUDPDefine.TypeIDs TypeID)
        {
            _DeviceTypeID = TypeID;
            CheckBind();
        }

        public void CheckBind()
        {
            lock(_bcUDPLock)
            {
                // A socket is created only when none exists, so repeated calls do little while one
                // is live.
                if (_bcUDP == null)
                {
                    // Prefers the interface named in CGlobal.nic. The empty name is passed when
                    // none is configured, and again below as a fallback when the named interface
                    // yields an empty list.
                    if (CGlobal.nic == null)
                    {
                        _NICs = CNICInfo.GetNICInfo("");
                    }
                    else
                        _NICs = CNICInfo.GetNICInfo(CGlobal.nic.Name);

                    if (_NICs.Count == 0)
                    {
                        _NICs = CNICInfo.GetNICInfo("");
                    }
                    if (_NICs.Count > 0)
                    {
                        // Only the first interface in the list is used.
                        _bcUDP = new CBroadCastUDP(_NICs[0]);
                        _bcUDP.name = _NICs[0].ni.Name;
                        // Handlers are attached before Start, so they are in place before the
                        // socket starts receiving.
                        AddUDPEvents(_bcUDP);
                        _bcUDP.Start();
                        _nic = CMachine.GetNICInfo(_NICs[0].ni.Name);


                    }
                }
                else if (!_bcUDP.IsBound) _bcUDP.Dispose();
            }
        }

        private void BroadCast(CBroadCastUDP udp, byte[] cmd, System.Net.EndPoint ep)
        {
            lock (_bcUDPLock)
            {
                if (_bcUDP != null)
                    {
                        // Send takes a list of buffers, so the command goes out as a single entry
                        // through the current _bcUDP.
                        List<byte[]> buf = new List<byte[]>();
                        buf.Add(cmd);
                        _bcUDP.Send(buf, ep);
                    }
            }
        }

        private byte[] GetQueryCMD(CBroadCastUDP udp)
        {
            // The query carries the local bound endpoint and the interface MAC bytes.
            return CTxUDPCmd.QueryDevice(_DeviceTypeID,udp.NIC.bindEP,udp.NIC.ni.GetPhysicalAddress().GetAddressBytes());
        }

        public void QueryNow()
        {
            lock (_bcUDPLock)
            {
                if (_bcUDP != null)
                    {
                        BroadCast(_bcUDP, GetQueryCMD(_bcUDP), _epBroadCast);
                    }
            }
        }

        private byte[] GetResponseAliveCMD(CBroadCastUDP udp)
        {
            // Advertises the TCP server as the bound interface address plus the configured
            // TCPListenPort.
            System.Net.IPEndPoint epTCPServer= new System.Net.IPEndPoint(udp.NIC.bindEP.Address,CGlobal.Config.Basic.TCPListenPort);
            return CTxUDPCmd.ResponseAlive(_DeviceTypeID, epTCPServer, udp.NIC.ni.GetPhysicalAddress().GetAddressBytes());

        }

        public void ResponseAlive(System.Net.EndPoint ep)
        {
            lock (_bcUDPLock)
            {
                // A null endpoint means broadcast.
                if (ep == null)
                    ep = _epBroadCast;
                if (_bcUDP != null)
                    {
                        BroadCast(_bcUDP, GetResponseAliveCMD(_bcUDP), ep);
                    }
            }
        }

        private byte[] GetResponseIPLockCMD(byte[] mac,byte Lock)
        {
            return CTxUDPCmd.QueryIPLock(mac, Lock);
        }

        private byte[] GetResponseAliveExCMD(CBroadCastUDP udp)
        {
            System.Net.IPEndPoint epTCPServer = new System.Net.IPEndPoint(udp.NIC.bindEP.Address, CGlobal.Config.Basic.TCPListenPort);
            byte DHCP = 0;
            // The DHCP flag byte is 30 when the interface has DHCP enabled and 0 otherwise; it is
            // passed through unchanged.
            if (_nic.DHCPEnabled) DHCP = 30;

            // IPAddress.Parse throws if _nic.IP or _nic.Gateway is not a valid address string, and
            // that exception propagates out of ResponseAliveEx.
            return CTxUDPCmd.ResponseAliveEx(_DeviceTypeID, epTCPServer, udp.NIC.ni.GetPhysicalAddress().GetAddressBytes(),
                System.Net.IPAddress.Parse(_nic.IP), System.Net.IPAddress.Parse(_nic.Gateway), DHCP,
                CGlobal.Config.Basic.DNSUsed);
        }

        public void ResponseAliveEx(System.Net.EndPoint ep)
        {
            lock (_bcUDPLock)
            {
                if (ep == null)
                    ep = _epBroadCast;
                if (_bcUDP != null)
                    {
                        BroadCast(_bcUDP, GetResponseAliveExCMD(_bcUDP), ep);
                    }
            }
        }

        public void QueryNameMappingNoFwVer(byte[] mac)
        {
            // The command is built before taking the lock. This method and the two below always
            // broadcast and never send to a single endpoint.
            byte[] cmd = CTxUDPCmd.QueryNameMappingNoFwVer(mac);
            lock (_bcUDPLock)
            {
                if (_bcUDP != null)
                    {
                        List<byte[]> buf = new List<byte[]>();
                        buf.Add(cmd);
                        _bcUDP.Send(buf, _epBroadCast);
                    }
            }
        }


        public void ResponseNumberOfDevicesConnected(byte[] mac,byte numConnected, byte numConnectedAndSendImage)
        {
            byte[] cmd = CTxUDPCmd.ResponseNumberOfDevicesConnected(mac, numConnected, numConnectedAndSendImage);
            lock (_bcUDPLock)
            {
                if (_bcUDP != null)
                    {
                        List<byte[]> buf = new List<byte[]>();
                        buf.Add(cmd);
                        _bcUDP.Send(buf, _epBroadCast);
                    }
            }
        }
        public void ResponseNameMappingNoFwVer(byte[] mac, string DeviceName,string FwVer)
        {
            byte[] cmd = CTxUDPCmd.ResponseMappingNoFwVer(mac, DeviceName, FwVer);

            lock (_bcUDPLock)
            {
                if (_bcUDP != null)
                    {
                        List<byte[]> buf = new List<byte[]>();
                        buf.Add(cmd);
                        _bcUDP.Send(buf, _epBroadCast);
                    }
            }
        }
        private void RemoveUDPEvents(CBroadCastUDP udp)
        {
            if (udp != null)
            {
                udp.OnDeviceResponse -= udp_OnDeviceResponse;
                udp.OnClosed -= udp_OnClosed;
            }
        }

        private void AddUDPEvents(CBroadCastUDP udp)
        {
            udp.OnDeviceResponse += udp_OnDeviceResponse;
            udp.OnClosed += udp_OnClosed;
        }
        /// <summary>
        /// Runs when the socket closes. It detaches this manager and clears _bcUDP, so sends do
        /// nothing and the next CheckBind creates a fresh socket.
        /// </summary>
        private void udp_OnClosed(CBroadCastUDP sender)
        {
            lock (_bcUDPLock)
            {
                RemoveUDPEvents(sender);
                    _bcUDP = null;
            }
        }
        private void udp_OnDeviceResponse(CBroadCastUDP sender, CTxUDPParser.ResponseInfo info)
        {
            if (OnDeviceResponse == null) return;
            switch(info.ResponseCMD)
            {
                // Demo packets are ignored, as is any response kind not listed below.
                case CTxUDPParser.UDPResponses.Demo:
                    break;
                case CTxUDPParser.UDPResponses.QueryDevice:
                    // Discovery queries are answered only when IsResponseAlive is set.
                    if (_IsResponseAlive == false) break;
                    if (sender != null && sender.NIC != null && sender.NIC.bindEP != null)
                    {
                        int n = sender.NIC.bindEP.Address.ToString().LastIndexOf('.');
                        string ip = sender.NIC.bindEP.Address.ToString().Substring(0, n);
                        if (info.ip.StartsWith(ip))
                        {
                            System.Net.IPEndPoint ep = new System.Net.IPEndPoint(System.Net.IPAddress.Parse(info.ip), SENDPORT_);
                            ResponseAlive(ep);
                            ResponseAliveEx(ep);
                        }
                        else
                        {
                            ResponseAlive(_epBroadCast);
                            ResponseAliveEx(_epBroadCast);
                        }
                    }
                    else CLog.WriteLine(CLog.LogType.Execption, "TxBrocast::udp_OnDeviceResponse sender=null");
                    break;

                case CTxUDPParser.UDPResponses.QueryNumberOfDevicesConnected:
                case CTxUDPParser.UDPResponses.Reboot:
                case CTxUDPParser.UDPResponses.Reset:
                case CTxUDPParser.UDPResponses.DeviceResponse:
                case CTxUDPParser.UDPResponses.EMU_TIMS_Response:
                case CTxUDPParser.UDPResponses.NameMappingNoFwVerResponse:
                    // These kinds are passed to subscribers together with the interface they
                    // arrived on.
                    OnDeviceResponse(sender.NIC, info);
                    break;
                case CTxUDPParser.UDPResponses.QueryNameMappingNoFwVer:
                    if (sender != null && sender.NIC != null && sender.NIC.ni != null)
                    {
                        // PhysicalAddress.ToString gives twelve hex digits with no separators. For
                        // example, "001A2B3C4D5E" becomes the bytes 00 1A 2B 3C 4D 5E below; any
                        // other length is logged instead.
                        string s = sender.NIC.ni.GetPhysicalAddress().ToString();
                        if (s != null && s.Length == 12)
                        {
                            byte[] mac = new byte[6];
                            mac[0] = Convert.ToByte(s.Substring(0, 2), 16);
                            mac[1] = Convert.ToByte(s.Substring(2, 2), 16);
                            mac[2] = Convert.ToByte(s.Substring(4, 2), 16);
                            mac[3] = Convert.ToByte(s.Substring(6, 2), 16);
                            mac[4] = Convert.ToByte(s.Substring(8, 2), 16);
                            mac[5] = Convert.ToByte(s.Substring(10, 2), 16);
                            // Replies by broadcast with the configured device name and firmware
                            // version.
                            ResponseNameMappingNoFwVer(mac, CGlobal.Config.Basic.DeviceName, CGlobal.Config.Basic.FwVersion);

                        }
                        else CLog.WriteLine(CLog.LogType.Execption, "TxBrocast::udp_OnDeviceResponse mac format error");
                    }
                    else CLog.WriteLine(CLog.LogType.Execption, "TxBrocast::udp_OnDeviceResponse sender=null");
                    break;
            }
        }
        #region IDisposable Members

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            // _disposed makes repeat calls do nothing.
            if (!_disposed)
            {
                if (_bcUDP != null)
                {
                    // Handlers are detached before disposing, so udp_OnClosed does not run for
                    // this socket afterwards.
                    RemoveUDPEvents(_bcUDP);
                    lock (_bcUDPLock)
                    {
                        _bcUDP.Dispose();
                            _bcUDP = null;
                    }
                }
                _disposed = true;

            }
        }

        /// <summary>
        /// Dispose(bool) does not branch on disposing, so the finalizer path also detaches and
        /// disposes the socket.
        /// </summary>
        ~CBroadCastMgr()
        {
            Dispose(false);
        }

        #endregion
    }
}
