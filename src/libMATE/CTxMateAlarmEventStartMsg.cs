/*
 * Binary form of an alarm-start message. WriteToTxPacket writes a header of one byte (190), an
 * Int32 0 and function code 1, followed by the message fields. ParsingTxPacket reads the same
 * fields in the same order, starting after the header that CTxMateParser has already consumed. The
 * video size travels only in this binary form and is kept here rather than in CAlarmEventStartMsg.
 */
using System;
using System.IO;
using libMATE;
using libTools;
using System.Drawing;

namespace libMATE
{
    public class CTxMateAlarmEventStartMsg : ITxMateEventPacket
    {
        public readonly CAlarmEventStartMsg Message;
        public Size VideoSize = Size.Empty;
        public CTxMateAlarmEventStartMsg(CAlarmEventStartMsg msg)
        {
            Message = msg;
        }
        /// <summary>
        /// Used by CTxMateParser, which creates an empty wrapper and then fills it from the stream.
        /// </summary>
        internal CTxMateAlarmEventStartMsg()
        {
            Message = new CAlarmEventStartMsg();
        }
        #region ITxMateEventPacket 成員

        /// <summary>
        /// The field order must match WriteToTxPacket exactly, since each value is read by position
        /// and not by name.
        /// </summary>
        void ITxMateEventPacket.ParsingTxPacket(BEMemoryStream ms)
        {
            Message.DeviceAlarmID = ms.ReadStringAndLength();
            Message.AlarmName = ms.ReadStringAndLength();
            Message.FeedID.FeedNumber = ms.ReadInt32();
            Message.FeedID.FeedNickname = ms.ReadStringAndLength();
            Message.FeedID.CustomerNumber = ms.ReadInt32();
            Message.FeedID.SourceProperties = ms.ReadStringAndLength();
            Message.Type = (MateAlarmTypes)ms.ReadInt32();
            Message.TimeStamp = ms.ReadTimeT();
            Int32 pointX = ms.ReadInt32();
            Int32 pointY = ms.ReadInt32();
            Message.Point = new Point(pointX, pointY);
            Int32 rectL = ms.ReadInt32();
            Int32 rectU = ms.ReadInt32();
            Int32 rectR = ms.ReadInt32();
            Int32 rectD = ms.ReadInt32();
            // The four values are read as left, top, right and bottom. For example, 10, 20, 110,
            // 70 gives a rectangle of width 100 and height 50.
            Message.Rect = Rectangle.FromLTRB(rectL, rectU, rectR, rectD);
            Int32 sizeW = ms.ReadInt32();
            Int32 sizeH = ms.ReadInt32();
            VideoSize = new Size(sizeW, sizeH);
            Message.ZoneBit = ms.ReadInt32();
            Message.AVCIP = ms.ReadStringAndLength();
            Int32 jpegBufferSize = ms.ReadInt32();
            // The declared size is checked against the bytes that remain before anything is
            // allocated. For example, a size of 200 with 100 bytes left throws; a size of 0 or
            // less skips the read and leaves the buffer null.
            if (jpegBufferSize > ms.Length - ms.Position)
            {
                throw new InvalidDataException("JPEG buffer size exceeds the packet length.");
            }
            if (jpegBufferSize > 0)
            {
                Message.jpegBuffer = new Byte[jpegBufferSize];
                ms.Read(Message.jpegBuffer, 0, Message.jpegBuffer.Length);
            }
            // The layout size is always present; a stream that ends before it throws here.
            Int32 layoutBufferSize = ms.ReadInt32();
            if (layoutBufferSize > ms.Length - ms.Position)
            {
                throw new InvalidDataException("Layout buffer size exceeds the packet length.");
            }
            if (layoutBufferSize > 0)
            {
                Message.layoutBuffer = new Byte[layoutBufferSize];
                ms.Read(Message.layoutBuffer, 0, Message.layoutBuffer.Length);
            }
        }

        /// <summary>
        /// The header written here is the one CTxMateParser reads: it skips the first byte, skips
        /// the Int32, then switches on the function code.
        /// </summary>
        public byte[] WriteToTxPacket()
        {
            using (BEMemoryStream ms = new BEMemoryStream())
            {
                ms.WriteByte(190);
                ms.WriteInt32(0);
                ms.WriteByte(1);
                ms.WriteStringWithLength(Message.DeviceAlarmID);
                ms.WriteStringWithLength(Message.AlarmName);
                ms.WriteInt32(Message.FeedID.FeedNumber);
                ms.WriteStringWithLength(Message.FeedID.FeedNickname);
                ms.WriteInt32(Message.FeedID.CustomerNumber);
                ms.WriteStringWithLength(Message.FeedID.SourceProperties);
                ms.WriteInt32((Int32)Message.Type);
                ms.WriteTimeT(Message.TimeStamp);
                // Writes the values in the order the reader expects: X and Y here, then left, top,
                // right and bottom.
                ms.WriteInt32(Message.Point.X, Message.Point.Y);
                ms.WriteInt32(Message.Rect.Left, Message.Rect.Top, Message.Rect.Right, Message.Rect.Bottom);
                ms.WriteInt32(VideoSize.Width, VideoSize.Height);
                ms.WriteInt32(Message.ZoneBit);
                ms.WriteStringWithLength(Message.AVCIP);
                // A null buffer is written with a size of 0, so the reader leaves it null on the
                // other side.
                if (Message.jpegBuffer != null)
                {
                    ms.WriteInt32(Message.jpegBuffer.Length);
                    ms.Write(Message.jpegBuffer, 0, Message.jpegBuffer.Length);
                }
                else
                {
                    ms.WriteInt32(0);
                }
                // Like the JPEG buffer, a null layout buffer writes a size of 0.
                if (Message.layoutBuffer != null)
                {
                    ms.WriteInt32(Message.layoutBuffer.Length);
                    ms.Write(Message.layoutBuffer, 0, Message.layoutBuffer.Length);
                }
                else
                {
                    ms.WriteInt32(0);
                }
                return ms.ToArray();
            }
        }
        /// <summary>
        /// Taken from the wrapped message, so it reports AlarmEventStartMsg.
        /// </summary>
        MesasgeTypes ITxMateEventPacket.messageType
        {
            get { return ((IMateParser)Message).messageType; }
        }
        #endregion
    }
}
