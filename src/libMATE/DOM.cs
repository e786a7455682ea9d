/*
 * Receives framed messages from one accepted TCP connection and raises DataArrival with each
 * decoded CMateEvent. A chain of asynchronous reads handles each frame in turn: a 32-byte header
 * goes into Buffer, then the XML of the size the header gives, then, for layout and alarm-start
 * messages, a binary payload goes into the event's own growing array. The current step lives in ac
 * and the filled byte count in ReadBytes, and both are reset at each stage. BeginReceive must be
 * called once to start the chain. A bad sync value, a bad size or a closed peer ends the
 * connection through TerminateConnectionToClient.
 */
using System;
using System.Net;
using System.Net.Sockets;
using System.Xml;
using MateUtil;
using System.Reflection;

namespace libMATE
{
  public enum MesasgeTypes
    {
    StatusMsg = 0,
    AlarmEventStartMsg = 1,
    AlarmEventStopMsg = 2,
    LayoutMsg = 3,
    Unknown = 4
    }

  public enum MateAlarmTypes
    {
    Unknown = 0,
    StaticObject = 1,
    ObjectStarted = 2,
    VMD = 3,
    PathDetection = 4,
    DirectionalMotion = 5,
    Presence = 6,
    ObjectRemoval = 7,
    Speed = 8,
    Loitering = 9,
    AreaCoverage = 10,
    MotionActivity = 11,
    Dependency = 12,
    NoReferenceFound = 13
    }

  /// <summary>
  /// A packet that reports its message type, fills itself from a libTools.BEMemoryStream and writes
  /// itself back out as a byte array.
  /// </summary>
  public interface ITxMateEventPacket
  {
    MesasgeTypes messageType { get; }
    void ParsingTxPacket(libTools.BEMemoryStream ms);
    byte[] WriteToTxPacket();
  }

  /// <summary>
  /// A parser whose fields are filled through reflection from a single XML node, a string value or
  /// a node list, with AfterParsing as a hook for work once the fields are set.
  /// </summary>
  public interface IMateParser
    {
      MesasgeTypes messageType { get; }

      void ParsingField(FieldInfo field, XmlNode node);
      void ParsingField(FieldInfo field, string value);
      
      void ParsingCollectionField(FieldInfo field, XmlNodeList nodeList);

    void AfterParsing();


    }


  public class SocketStream : EventArgs
  {
    private const int BUFFER_SIZE = 1000000;
    /// <summary>
    /// The number of bytes filled so far in the current stage. It is set to -1 once the stream is
    /// gone.
    /// </summary>
    private int readBytes;

    private byte[] buffer;

    private EventHandler<CMateEvent> dataArrival;
    

    public event EventHandler<CMateEvent> DataArrival
    {
      // Synchronized locks on the instance, so concurrent subscribe and unsubscribe calls cannot
      // lose updates to the delegate field.
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
      add
      {
        dataArrival += value;
      }
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
      remove
      {
        dataArrival -= value;
      }
    }

    readonly object syncNetworkStreamObject;

    /// <summary>
    /// The event being built for the current frame. A new one is created for each header, and the
    /// XML and binary stages add to it.
    /// </summary>
    private CMateEvent _event;

    private MateHeader header { get { return _event.header; } }


    private Socket socket;
      private NetworkStream networkStream;
    private int layoutSize;
    private int layoutHeaderSize;

    public readonly IPEndPoint remoteEndPoint;

    /// <summary>
    /// The callback for the next BeginRead. It is reassigned before each read, so it always names
    /// the stage that the coming bytes belong to.
    /// </summary>
    AsyncCallback ac;

      public SocketStream(Socket sock)
      {
        ReadBytes = 0;
        Buffer = new byte[BUFFER_SIZE];
        socket = sock;
        remoteEndPoint = (IPEndPoint)socket.RemoteEndPoint;

        socket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.KeepAlive, true);
        
        networkStream = new NetworkStream(sock);
        networkStream.ReadTimeout = BUFFER_SIZE;
        syncNetworkStreamObject = new object();

        ac = new AsyncCallback(ReadHeaderCallbackProc);

      }
      /// <summary>
      /// Starts reading the first header. CMate calls it after Accepted, so the handlers attached
      /// there see every message.
      /// </summary>
      internal void BeginReceive()
      {
        networkStream.BeginRead(Buffer, 0, 32, ac, null );
      }
      public int ReadBytes
      {
        get { return readBytes; }
        set { readBytes = value; }
      }
      public byte[] Buffer
      {
        get { return buffer; }
        set { buffer = value; }
      }


      private void ReadHeaderCallbackProc(IAsyncResult iar)
      {
          try
          {

            if (!NetworkStreamReadBytes(iar))
              return;

              // EndRead may return fewer bytes than requested, so the rest of the 32 bytes is read
              // into the same buffer at offset ReadBytes.
              if (ReadBytes < 32)
              {

                  ac = new AsyncCallback(ReadHeaderCallbackProc);
                networkStream.BeginRead(Buffer, ReadBytes, 32 - ReadBytes, ac, null);
                  return;
              }

            _event = new CMateEvent();
            header.Set(Buffer);

              // A header whose sync value is not 1172 closes the connection. The reader makes no
              // attempt to find the next frame.
              if (header.GetSync() != 1172)
              {
                  ReadBytes = 0;
                TerminateConnectionToClient();
                  return;
              }

              // The XML is read into Buffer at offset 0, over the header bytes, so it must be
              // between 1 and 1,000,000 bytes long.
              if (header.GetXmlSize() <= 0 || header.GetXmlSize() > Buffer.Length)
              {
                  ReadBytes = 0;
                TerminateConnectionToClient();
                  return;
              }
              ReadBytes = 0;
            ac = new AsyncCallback(ReadXMLCallBackProc);
            networkStream.BeginRead(Buffer, 0, header.GetXmlSize(), ac, null);
          }
          catch (Exception ex)
          {
          }

      }
      private  void ReadXMLCallBackProc(IAsyncResult iar)
      {
          try
          {
              if (!NetworkStreamReadBytes(iar))
                  return;

              if (ReadBytes < header.GetXmlSize())
              {

                  ac = new AsyncCallback(ReadXMLCallBackProc);
                  networkStream.BeginRead(Buffer, ReadBytes, header.GetXmlSize() - ReadBytes, ac, null);
                  return;

              }

            string xml = System.Text.Encoding.ASCII.GetString(Buffer, 0, header.GetXmlSize());
            XmlDocument xdoc = new XmlDocument();
            // With a null resolver, LoadXml does not fetch any external DTD or entity that the XML
            // refers to.
            xdoc.XmlResolver = null;
            xdoc.LoadXml(xml);
            _event.SetXmlDoc(xdoc);
            switch (_event.MessageType)
              {
              case MesasgeTypes.LayoutMsg:
              case MesasgeTypes.AlarmEventStartMsg:
                // Missing LayoutSize or LayoutHeaderSize tags count as 0. If the text is not a
                // number, Convert throws, and the catch below closes the connection.
                XmlNodeList xnList = xdoc.GetElementsByTagName("LayoutSize");
                layoutSize = 0;
                if (xnList.Count > 0)
                  {
                  layoutSize = Convert.ToInt32(xnList[0].InnerText);
                  }
                xnList = xdoc.GetElementsByTagName("LayoutHeaderSize");
                layoutHeaderSize = 0;
                if (xnList.Count > 0)
                  {
                  layoutHeaderSize = Convert.ToInt32(xnList[0].InnerText);
                  }


                // The long cast keeps the sum from overflowing int. For example, 2,000,000,000 +
                // 500,000,000 would wrap to a negative value and pass this check.
                if (layoutSize < 0 || layoutHeaderSize < 0 || header.GetBinaryDataSize() < 0 ||
                    (long)layoutHeaderSize + layoutSize > header.GetBinaryDataSize())
                {
                      ReadBytes = 0;
                 TerminateConnectionToClient();
                      return;
                  }

                // The first buffer is capped at BUFFER_SIZE, and ReadBinaryCallBackProc enlarges
                // it as it fills. A 2,500,000-byte payload therefore starts with 1,000,000 bytes.
                _event._jpegBuffer = new byte[Math.Min(header.GetBinaryDataSize(), BUFFER_SIZE)];

                ReadBytes = 0;

                // With a zero-length payload no binary read is issued, and the event is dispatched
                // at once below.
                if (ReadBytes < header.GetBinaryDataSize())
                {
               
                  ac = new AsyncCallback(ReadBinaryCallBackProc);
                  networkStream.BeginRead(_event._jpegBuffer, 0, _event._jpegBuffer.Length - ReadBytes, ac, null);
                  return;
                  }
                  break;

              }
              // Status, stop and unknown messages, and empty-payload layout or alarm-start
              // messages, are dispatched straight after their XML. The chain then goes back to
              // reading a header.
              if (dataArrival != null)
              {
                  dataArrival(this, _event);
              }
              ReadBytes = 0;
              ac = new AsyncCallback(ReadHeaderCallbackProc);
              networkStream.BeginRead(Buffer, 0, 32, ac, null);
          }
          catch (Exception ex)
          {
              ReadBytes = 0;
              TerminateConnectionToClient();
          }

      }
      private void ReadBinaryCallBackProc(IAsyncResult iar)
      {
          try
          {
              if (!NetworkStreamReadBytes(iar))
                  return;


          MateUtil.MateHeader MHeader = _event.header;


          if (ReadBytes < MHeader.GetBinaryDataSize())
              {
                // Once the buffer is full it doubles, capped at the payload size, and only the
                // filled part is copied across. For 2,500,000 bytes the sizes go 1,000,000, then
                // 2,000,000, then 2,500,000.
                if (ReadBytes >= _event._jpegBuffer.Length)
                {
                  byte[] grown = new byte[(int)Math.Min((long)_event._jpegBuffer.Length * 2, MHeader.GetBinaryDataSize())];
                  System.Buffer.BlockCopy(_event._jpegBuffer, 0, grown, 0, ReadBytes);
                  _event._jpegBuffer = grown;
                }
                ac = new AsyncCallback(ReadBinaryCallBackProc);
                networkStream.BeginRead(_event._jpegBuffer, ReadBytes, _event._jpegBuffer.Length - ReadBytes, ac, null);
                  return;
              }


          // The layout bytes sit just before the final layoutHeaderSize bytes of the payload. For
          // a payload of 1000 with layout 200 and header 50, bytes 750 to 949 are copied.
          if (MHeader.GetBinaryDataSize() - layoutSize - layoutHeaderSize < 0)
              {
            _event._jpegBuffer = null;
              }
              else
              {
            _event._layoutBuffer = new byte[layoutSize];

            System.Buffer.BlockCopy(_event._jpegBuffer, MHeader.GetBinaryDataSize() - layoutSize - layoutHeaderSize, _event._layoutBuffer, 0, layoutSize);
            }


        // Only alarm-start messages get the buffers set on their message object. For layout
        // messages, the buffers stay on the event only.
        switch (_event.MessageType)
              {
              case MesasgeTypes.AlarmEventStartMsg:
            (_event.Message as CAlarmEventStartMsg).jpegBuffer = _event.jpegBuffer;
            (_event.Message as CAlarmEventStartMsg).layoutBuffer = _event.layoutBuffer;
            break;
              }
              
              if(dataArrival!=null)
              {
              dataArrival(this, _event);
              }


              ReadBytes = 0;
            ac = new AsyncCallback(ReadHeaderCallbackProc);
            networkStream.BeginRead(Buffer, 0, 32, ac, null);

          }
          catch (Exception ex)
          {
          
          }

      }

      /// <summary>
      /// Returning false stops the read chain. ReadBytes becomes -1 when the stream was already
      /// closed or cannot read, and a zero-byte read means the peer closed, so the connection is
      /// ended here.
      /// </summary>
      private bool NetworkStreamReadBytes(IAsyncResult iar)
      {
          if (networkStream == null)
          {
              ReadBytes = -1;
              return false;
          }
          if (!networkStream.CanRead)
          {
              ReadBytes = -1;
              return false;
          }

          int read = networkStream.EndRead(iar);

          if (read == 0)
          {
              TerminateConnectionToClient();
              return false;
          }
          ReadBytes += read;
          return true;
      }

      /// <summary>
      /// The lock makes the stream get closed and nulled only once when several threads call in.
      /// The socket is closed outside the lock, and CloseSocket nulls it, so later calls return
      /// early.
      /// </summary>
      public void TerminateConnectionToClient()
      {
          try
          {
            lock (syncNetworkStreamObject)
            {
              if (networkStream == null)
              {
                CloseSocket();
                return;
              }
              networkStream.Close();
              networkStream = null;
            }
              CloseSocket();

          }
          catch (Exception ex)
          {
          }

      }

      private void CloseSocket()
      {
          try
          {
              if (socket == null)
                  return;
              socket.Shutdown(SocketShutdown.Both);
              socket.Close();
              socket = null;
          }
          catch (Exception ex)
          {
          }
      }

  }

}
