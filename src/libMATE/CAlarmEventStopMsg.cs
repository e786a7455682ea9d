/*
 * Holds the content of an alarm-stop message: a timestamp plus a nested FeedID that identifies the
 * alarm and its feed. Like the start message, it can be filled by MateXmlHelper's reflective XML
 * parser or by CTxMateAlarmEventStopMsg from a binary packet. Neither level does any
 * post-processing, so every text value is kept as parsed.
 */
using System;
using System.Xml;
using System.Reflection;

namespace libMATE
{
    /// <summary>
    /// 事件結束的詳細內容
    /// </summary>
    public class CAlarmEventStopMsg : IMateParser
    {
        #region CFeedID - 物件中的類別內容,因為此訊息物件已經有提供出來需要public
        /// <summary>
        /// Unlike the start message's FeedID, this one carries DeviceAlarmID, and its AfterParsing
        /// does nothing, so no hex decoding takes place.
        /// </summary>
        public class CFeedID : IMateParser
        {
            public String DeviceAlarmID = "";
            public Int32 CustomerNumber;
            public Int32 FeedNumber;

            #region IMateParser 成員

            MesasgeTypes IMateParser.messageType
            {
                get { return MesasgeTypes.Unknown; }
            }

            void IMateParser.ParsingField(FieldInfo field, XmlNode node)
            {
            }

            void IMateParser.ParsingField(FieldInfo field, string value)
            {
            }

            void IMateParser.ParsingCollectionField(FieldInfo field, XmlNodeList nodeList)
            {
            }

            void IMateParser.AfterParsing()
            {
            }

            #endregion
        }
        #endregion

        public DateTime TimeStamp;
        /// <summary>
        /// 此事件的ID編號的Host
        /// </summary>
        public CFeedID FeedID = new CFeedID();

        #region IMateParser 成員

        MesasgeTypes IMateParser.messageType
        {
            get { return MesasgeTypes.AlarmEventStopMsg; }
        }

        /// <summary>
        /// Fills the existing FeedID in place from its element's children instead of replacing the
        /// object.
        /// </summary>
        void IMateParser.ParsingField(FieldInfo field, XmlNode node)
        {
            switch (field.Name)
            {
                case "FeedID":
                    {
                        MateXmlHelper.ParsingFromXML(FeedID, node);
                        break;
                    }
            }
        }

        /// <summary>
        /// Text fallback. Only TimeStamp is handled, converted from a seconds count by
        /// GetTimeStamp; other names are ignored.
        /// </summary>
        void IMateParser.ParsingField(FieldInfo field, string value)
        {
            switch (field.Name)
            {
                case "TimeStamp":
                    {
                        TimeStamp = MateXmlHelper.GetTimeStamp(value);
                        break;
                    }
            }
        }

        void IMateParser.ParsingCollectionField(FieldInfo field, XmlNodeList nodeList)
        {
        }

        void IMateParser.AfterParsing()
        {
        }

        #endregion
    }
}
