/*
 * Turns a binary packet into its message wrapper. It reads the header, chooses the wrapper class
 * from the function code, and lets that class read the rest of the stream.
 */
using System;
using libTools;
using System.IO;

namespace libMATE
{
    /// <summary>
    /// 初始化Tx資料的物件
    /// </summary>
    public class CTxMateParser
    {
        /// <summary>
        /// These values match the third header field written by the WriteToTxPacket methods.
        /// </summary>
        private enum functionCodes : byte
        {
            /// <summary>
            /// 觸發事件
            /// </summary>
            AlarmEventStartMessage = 0x1,
            /// <summary>
            /// 結束事件
            /// </summary>
            AlarmEventStopMessage = 0x2
        }
        /// <summary>
        /// 初始化Parsing物件
        /// </summary>
        /// <param name="descriptorData"></param>
        /// <param name="offset"></param>
        /// <param name="dataLength"></param>
        /// <returns></returns>
        public static ITxMateEventPacket Parsing(byte[] descriptorData, int offset, int dataLength)
        {
            ITxMateEventPacket msg = null;
            using (BEMemoryStream ms = new BEMemoryStream(descriptorData, offset, dataLength))
            {
                // Skips the leading byte, and the next call discards the Int32 header value, so
                // the function code is the byte read after them.
                ms.Seek(1, SeekOrigin.Begin);
                ms.ReadInt32();
                // For example, a header of 190 then Int32 0 then 2 yields a stop message. Any code
                // other than 1 or 2 returns null without reading the payload.
                functionCodes CommandFunction = (functionCodes)(Byte)ms.ReadByte();
                switch (CommandFunction)
                {
                    case functionCodes.AlarmEventStartMessage:
                        {
                            msg = new CTxMateAlarmEventStartMsg();
                            break;
                        }
                    case functionCodes.AlarmEventStopMessage:
                        {
                            msg = new CTxMateAlarmEventStopMsg();
                            break;
                        }
                    default:
                        {
                            return null;
                        }
                }
                if (msg != null)
                {
                    // Exceptions from the payload reader, such as an oversized buffer length,
                    // propagate out of Parsing after the stream is disposed.
                    msg.ParsingTxPacket(ms);
                }
            }
            return msg;
        }
    }
}
