/*
 * Runs a TCP listener on a background thread. Start creates the thread, and Stop clears _running
 * and waits for that thread to finish. The thread polls for pending connections and wraps each
 * accepted socket in a SocketStream. It raises Accepted before calling BeginReceive, so handlers
 * can attach to the stream before any data is received. When the loop ends, the thread stops the
 * listener, terminates every tracked stream and raises Closed.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using libTools;

namespace libMATE
{
    /// <summary>
    /// CMate模組主要物件 主要功能為提接收與接收Mate模組訊息
    /// </summary>
    public class CMate
    {
        /// <summary>
        /// Replaced with a new list at the start of each Listen run, so streams from an earlier run
        /// are no longer tracked.
        /// </summary>
        List<SocketStream> socketStreamList = new List<SocketStream>();
        [method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public event EventHandler<SocketStream> Accepted;
        [method: System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public event EventHandler Closed;
        bool _running;
        TcpListener m_ServerSock;
        Socket Sock;
        int _port;
        Thread _thread;

        public void Start(int port)
        {
            // Calling Start again with the same port while running does nothing. Any other call
            // first stops the current thread, so only one listener runs at a time.
            if (_port == port && _running)
            {
                return;
            }
            Stop();
            _port = port;
            _thread = new Thread(this.Listen);
            // Set before the thread starts so that the while loop in Listen does not exit at once.
            _running = true;
            _thread.Start();
        }
        public void Stop()
        {
            if (!_running)
            {
                return;
            }
            // The loop checks this flag after each 50 ms sleep or accept. Join therefore returns
            // only after cleanup has finished and Closed has been raised on the listener thread.
            _running = false;
            _thread.Join();
        }
        private void Listen()
        {
            socketStreamList = new List<SocketStream>();
            try
            {
                m_ServerSock = new TcpListener(IPAddress.Any, _port);
                Sock = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
                m_ServerSock.Start();
                while (_running)
                {
                    try
                    {
                        // Polls with Pending instead of blocking in AcceptSocket, so the loop
                        // keeps checking _running.
                        if (m_ServerSock.Pending())
                        {
                            Sock = m_ServerSock.AcceptSocket();
                            SocketStream ss = new SocketStream(Sock);
                            if (Accepted != null)
                            {
                                Accepted(this, ss);
                            }
                            ss.BeginReceive();
                            socketStreamList.Add(ss);
                        }
                        else
                        {
                            Thread.Sleep(50);
                        }
                    }
                    catch (Exception ex)
                    {
                        if (Sock != null)
                        {
                            if (Sock.Connected)
                            {
                                Sock.Shutdown(SocketShutdown.Both);
                                Sock.Close();
                            }
                        }
                        Console.WriteLine(ex.ToString());
                    }
                }
                m_ServerSock.Stop();
                foreach (SocketStream ss in socketStreamList)
                {
                    ss.TerminateConnectionToClient();
                }
            }
            catch (Exception ex)
            {
                // Startup failures, such as an error from TcpListener.Start, land here. Clearing
                // the flag lets a later Stop return at once.
                _running = false;
                Console.WriteLine(ex.ToString());
            }
            // Raised both after a normal shutdown and after a startup failure.
            if (Closed != null)
            {
                Closed(this, new EventArgs());
            }
        }
    }
}
