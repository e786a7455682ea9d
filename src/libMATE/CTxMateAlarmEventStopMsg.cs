/*
 * Binary form of an alarm-stop message. The header has function code 2, followed by DeviceAlarmID,
 * FeedNumber, CustomerNumber and the timestamp, and ParsingTxPacket reads these fields back in the
 * same order.
 */
using System;
using libMATE;
using libTools;

namespace libMATE
{
    public class CTxMateAlarmEventStopMsg : ITxMateEventPacket
    {
        public readonly CAlarmEventStopMsg Message;
        public CTxMateAlarmEventStopMsg(CAlarmEventStopMsg msg)
        {
            Message = msg;
        }
        internal CTxMateAlarmEventStopMsg()
        {
            Message = new CAlarmEventStopMsg();
        }
        #region ITxMateEventPacket 成員

        /// <summary>
        /// The stream is already positioned after the header by CTxMateParser, and the order here
        /// mirrors WriteToTxPacket.
        /// </summary>
        void ITxMateEventPacket.ParsingTxPacket(BEMemoryStream ms)
        {
            Message.FeedID.DeviceAlarmID = ms.ReadStringAndLength();
            Message.FeedID.FeedNumber = ms.ReadInt32();
            Message.FeedID.CustomerNumber = ms.ReadInt32();
            Message.TimeStamp = ms.ReadTimeT();
        }

        public byte[] WriteToTxPacket()
        {
            using (BEMemoryStream ms = new BEMemoryStream())
            {
                ms.WriteByte(190);
                ms.WriteInt32(0);
                // The function code that CTxMateParser maps to CTxMateAlarmEventStopMsg.
                ms.WriteByte(0x2);
                ms.WriteStringWithLength(Message.FeedID.DeviceAlarmID);
                ms.WriteInt32(Message.FeedID.FeedNumber);
                ms.WriteInt32(Message.FeedID.CustomerNumber);
                ms.WriteTimeT(Message.TimeStamp);
                return ms.ToArray();
            }
        }
        /// <summary>
        /// Taken from the wrapped message, so it reports AlarmEventStopMsg.
        /// </summary>
        MesasgeTypes ITxMateEventPacket.messageType
        {
            get { return ((IMateParser)Message).messageType; }
        }
        #endregion
    }
}
