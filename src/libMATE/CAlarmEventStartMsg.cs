/*
 * Holds the content of an alarm-start message. It can be filled from XML through MateXmlHelper's
 * reflective parser or from a binary packet by CTxMateAlarmEventStartMsg. The parser sets simply
 * typed fields itself and uses this type's ParsingField overloads for values it cannot convert,
 * such as the Point and Rect elements, which hold child elements instead of text. AfterParsing
 * runs last and decodes the hex-encoded AlarmName. Values read from a binary packet are stored
 * exactly as read, because that path never calls AfterParsing.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Xml;

namespace libMATE
{
    /// <summary>
    /// 所有Mate裡的警報事件內容,來源可以是警報開始或結束
    /// </summary>
    public class CAlarmEventStartMsg : IMateParser
    {
        #region CFeedID - 物件中的類別內容,因為此訊息物件已經有提供出來需要public
        /// <summary>
        /// Feed details nested inside the alarm. Because the type implements IMateParser, the XML
        /// parser recurses into a FeedID element that has child elements and fills this object in
        /// place.
        /// </summary>
        public class CFeedID : IMateParser
        {
            public int FeedNumber;
            public int CustomerNumber;
            public string FeedNickname = "";
            public string SourceProperties = "";

            /// <summary>
            /// Each access returns a new instance, so a caller that changes the result never
            /// affects another caller.
            /// </summary>
            public static CFeedID Empty
            {
                get
                {
                    return new CFeedID();
                }
            }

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

            /// <summary>
            /// Runs only when the parser has processed a FeedID element; it turns the hex-encoded
            /// UTF-16 text of SourceProperties into a readable string.
            /// </summary>
            void IMateParser.AfterParsing()
            {
                SourceProperties = MateXmlHelper.GetUnicodeString(SourceProperties);
            }

            #endregion
        }
        #endregion

        public DateTime TimeStamp;

        public MateAlarmTypes Type;

        public Point Point;

        public Rectangle Rect;

        public Int32 ZoneBit;

        /// <summary>
        /// Created up front because the XML parser fills the existing object through recursion and
        /// the binary reader writes straight into its fields.
        /// </summary>
        public CFeedID FeedID = new CFeedID();

        public String AlarmName;

        public String JpbFilename;

        public String JpbLocalPath;

        public String AVCIP;

        public String DeviceAlarmID;

        public String DvrAlarmID;

        /// <summary>
        /// Set only by the binary reader, and left null when the packet gives a size of 0 or less;
        /// the same holds for layoutBuffer.
        /// </summary>
        public Byte[] jpegBuffer;

        public Byte[] layoutBuffer;

        /// <summary>
        /// Creates an empty message and lets the reflective parser fill it from the public fields;
        /// a field whose tag is absent keeps its default value.
        /// </summary>
        internal static CAlarmEventStartMsg FromXML(XmlDocument doc)
        {
            CAlarmEventStartMsg msg = new CAlarmEventStartMsg();
            MateXmlHelper.ParsingFromXML(msg, doc);
            return msg;
        }

        #region IMateParser 成員
        MesasgeTypes IMateParser.messageType
        {
            get { return MesasgeTypes.AlarmEventStartMsg; }
        }
        /// <summary>
        /// 處理更細部的屬性
        /// </summary>
        /// <param name="field"></param>
        /// <param name="node"></param>
        void IMateParser.ParsingField(FieldInfo field, XmlNode node)
        {
            // Reached for fields whose element has no text child. Point reads X and Y children,
            // and Rect reads UpLeft and DownRight corners; any other field name is ignored.
            switch (field.Name)
            {
                case "Point":
                    {
                        Point = MateXmlHelper.GetPoint(node);
                        break;
                    }
                case "Rect":
                    {
                        Rect = MateXmlHelper.GetRect(node);
                        break;
                    }
            }
        }
        /// <summary>
        /// Fallback for text values that the parser could not convert on its own; names other than
        /// TimeStamp and Type are ignored.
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
                case "Type":
                    {
                        Type = MateXmlHelper.GetAlarmType(value);
                        break;
                    }
            }
        }
        /// <summary>
        /// 沒實做此函式，因為沒有值是陣列
        /// </summary>
        /// <param name="field"></param>
        /// <param name="nodeList"></param>
        void IMateParser.ParsingCollectionField(FieldInfo field, XmlNodeList nodeList)
        {
        }

        /// <summary>
        /// Runs after every field has been set, so AlarmName already holds the raw hex text, which
        /// is decoded here.
        /// </summary>
        void IMateParser.AfterParsing()
        {
            this.AlarmName = MateXmlHelper.GetUnicodeString(this.AlarmName);
        }

        #endregion
    }
}
