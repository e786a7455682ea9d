/*
 * Holds a status message that MateXmlHelper fills by reflection, matching each public field name
 * to a tag. The top-level fields come from a whole-document tag search, EngineInfo is filled in
 * place by a recursive call, and each Feed element becomes its own CFeed through
 * ParsingCollectionField. The nested classes react only to the cases the generic parser cannot
 * handle itself: the alarm list, and decoding SourceProperties after parsing.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Xml;

namespace libMATE
{
    /// <summary>
    /// 訊號灶狀態的Xml列表Message
    /// </summary>
    public class CStatusMsg : IMateParser
    {
        /// <summary>
        /// 處理好的Message內容,下列Field可參照技術文件
        /// </summary>
        public class CEngineInfo : IMateParser
        {
            public string EngineType;
            public Int64 MemoryAllocated;
            public Int32 M4Allocated;
            public String Version;
            public List<MateAlarmTypes> SupportedAlarms = new List<MateAlarmTypes>();

            #region IMateParser 成員

            /// <summary>
            /// Nested parts report Unknown because they are never looked up from a root tag; only
            /// CStatusMsg is in the message type map.
            /// </summary>
            MesasgeTypes IMateParser.messageType
            {
                get { return MesasgeTypes.Unknown; }
            }

            /// <summary>
            /// Reached only when exactly one SupportedAlarms tag has no leading text child; two or
            /// more matches go to the empty ParsingCollectionField, and the list stays empty.
            /// </summary>
            void IMateParser.ParsingField(FieldInfo field, XmlNode node)
            {
                switch (field.Name)
                {
                    case "SupportedAlarms":
                        {
                            // Each child element is one alarm name; empty names, Dependency and
                            // duplicates are skipped, so the list holds distinct alarm types.
                            foreach (XmlNode AlarmNode in node.ChildNodes)
                            {
                                string v = MateXmlHelper.GetValue(AlarmNode);
                                if (String.IsNullOrEmpty(v))
                                {
                                    continue;
                                }
                                MateAlarmTypes AType = MateXmlHelper.GetAlarmType(v);
                                if (AType == MateAlarmTypes.Dependency)
                                {
                                    continue;
                                }
                                if (SupportedAlarms.Contains(AType))
                                {
                                    continue;
                                }
                                SupportedAlarms.Add(AType);
                            }
                            break;
                        }
                }
            }

            /// <summary>
            /// A field whose Parse throws, such as MemoryAllocated with non-numeric text, ends up
            /// here and keeps its default value.
            /// </summary>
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
        /// <summary>
        /// 處理好的Message內容,下列Field可參照技術文件
        /// </summary>
        public class CFeed : IMateParser
        {
            /// <summary>
            /// Each field is searched only inside its own Feed element; Boolean fields go through
            /// GetBoolean, so "yes" counts as true.
            /// </summary>
            public Int32 FeedNumber;
            public String Status;
            public Int32 NumberOfSceneSwitchSupported;
            public Boolean MultiPresetEnabled;
            public Boolean MultiMSFSupported;
            public Boolean Relay4System;
            public Int32 VideoSizeX;
            public Int32 VideoSizeY;
            public Boolean FCIF_SUPPORT;
            public String FeedNickname;
            public String SourceProperties;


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
            /// A missing SourceProperties tag leaves null, which GetUnicodeString turns into an
            /// empty string, so after parsing the field is never null.
            /// </summary>
            void IMateParser.AfterParsing()
            {
                // SourceProperties arrives as hex-encoded UTF-16 and is decoded in place after
                // parsing.
                SourceProperties = MateXmlHelper.GetUnicodeString(SourceProperties);
            }

            #endregion
        }

        /// <summary>
        /// If one of these names matches more than one tag anywhere in the document, the matches go
        /// to ParsingCollectionField. That method handles only Feed, so the field keeps its
        /// default.
        /// </summary>
        public Int32 CustomerNumber;
        public String DeviceName;
        public String DeviceType;
        public Boolean ZoomSupport;
        public Int32 ConcurrentAlarmsPerMSF;
        public Int32 NumberOfFeeds;
        public Boolean AlarmDependencySupport;
        public Boolean AlarmDependencySupportV2;

        /// <summary>
        /// This must be created before parsing because the generic parser fills nested objects in
        /// place.
        /// </summary>
        public CEngineInfo EngineInfo = new CEngineInfo();
        /// <summary>
        /// Items are appended in document order, one for each Feed element.
        /// </summary>
        public List<CFeed> Feed = new List<CFeed>();

        public String VersionNumber;

        public Boolean MSFListSupport;

        public Boolean AlarmPeopleCountingSideViewSupport;

        #region IMateParser 成員

        /// <summary>
        /// Because this value is the map key, the root element's local name must be exactly
        /// StatusMsg for the document to parse into this class.
        /// </summary>
        MesasgeTypes IMateParser.messageType
        {
            get { return MesasgeTypes.StatusMsg; }
        }

        void IMateParser.ParsingField(FieldInfo field, XmlNode node)
        {
        }

        /// <summary>
        /// Failed parses of top-level numbers, such as NumberOfFeeds, are dropped here and leave 0.
        /// </summary>
        void IMateParser.ParsingField(FieldInfo field, string value)
        {
        }

        /// <summary>
        /// Reached for every Feed tag list, including one with a single feed.
        /// </summary>
        void IMateParser.ParsingCollectionField(FieldInfo field, XmlNodeList nodeList)
        {
            switch (field.Name)
            {
                case "Feed":
                    {
                        // Each Feed element is parsed separately, so descendant searches stay
                        // within that feed.
                        foreach (XmlNode node in nodeList)
                        {
                            // A fresh CFeed for each element; its AfterParsing runs inside the
                            // ParsingFromXML call below, before it is added.
                            CFeed _item = new CFeed();
                            MateXmlHelper.ParsingFromXML(_item, node);
                            Feed.Add(_item);
                        }
                        break;
                    }
            }
        }

        /// <summary>
        /// Nothing is left to do here, because EngineInfo and every CFeed already ran their own
        /// AfterParsing during the recursive calls.
        /// </summary>
        void IMateParser.AfterParsing()
        {
        }

        #endregion
    }
}
