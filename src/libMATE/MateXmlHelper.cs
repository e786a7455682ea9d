/*
 * Maps XML messages onto objects by reflection. The root element's name selects the message class.
 * Each public field is then matched by name against descendant elements and filled by type:
 * string, bool, DateTime, the alarm-type enum, or any type with a static Parse(string). Whatever
 * the helper cannot handle is passed back to the object's ParsingField or ParsingCollectionField,
 * and each object's AfterParsing runs once all of its fields are set. Nested IMateParser fields
 * are filled by recursing into their element. The static helpers decode the formats used inside
 * the XML: hex-encoded UTF-16 text, seconds offsets, points and rectangles.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Text;
using System.Xml;
using libTools;

namespace libMATE
{
    /// <summary>
    /// 定義Xml讀取的一些方式,利用Tag的名稱將Xml內的值Parsing至物件內
    /// </summary>
    public static class MateXmlHelper
    {
        /// <summary>
        /// 定義Xml的Type與Message物件的對應,用來做Parsing的物件用
        /// </summary>
        private static Dictionary<MesasgeTypes, Type> _MessageTypeMapping;

        /// <summary>
        /// 定義Xml的Type與Message物件的對應,用來做Parsing的物件用(Static內部private)
        /// </summary>
        private static Dictionary<MesasgeTypes, Type> MessageTypeMapping
        {
            get
            {
                // Built on first use. Only these three message classes can be produced by
                // ParsingFromXML(doc); any other type yields null.
                if (_MessageTypeMapping == null)
                {
                    _MessageTypeMapping = new Dictionary<MesasgeTypes, Type>();
                    _MessageTypeMapping.Add(MesasgeTypes.AlarmEventStartMsg, typeof(CAlarmEventStartMsg));
                    _MessageTypeMapping.Add(MesasgeTypes.AlarmEventStopMsg, typeof(CAlarmEventStopMsg));
                    _MessageTypeMapping.Add(MesasgeTypes.StatusMsg, typeof(CStatusMsg));
                }
                return _MessageTypeMapping;
            }
        }

        /// <summary>
        /// 取得Xml的Type
        /// </summary>
        /// <param name="doc"></param>
        /// <returns></returns>
        internal static MesasgeTypes GetMessageType(XmlDocument doc)
        {
            if (doc == null)
            {
                return MesasgeTypes.Unknown;
            }
            // The root element's local name must match an enum member name exactly. A root of
            // <StatusMsg> gives StatusMsg, whatever its namespace prefix.
            if (!Enum.IsDefined(typeof(MesasgeTypes), doc.DocumentElement.LocalName))
            {
                return MesasgeTypes.Unknown;
            }
            return (MesasgeTypes)Enum.Parse(typeof(MesasgeTypes), doc.DocumentElement.LocalName);
        }

        /// <summary>
        /// 讀取Xml的資料Parsing至Message物件內
        /// </summary>
        /// <param name="doc"></param>
        /// <returns></returns>
        internal static IMateParser ParsingFromXML(XmlDocument doc)
        {
            // Unknown or unmapped types, including a null document, return null before any object
            // is created.
            if (!MessageTypeMapping.ContainsKey(GetMessageType(doc)))
            {
                return null;
            }
            Type MessageType = MessageTypeMapping[GetMessageType(doc)];
            // Each mapped class needs a public parameterless constructor.
            IMateParser obj = MessageType.GetConstructor(new Type[] { }).Invoke(null) as IMateParser;
            ParsingFromXML(obj, doc);
            return obj;
        }

        /// <summary>
        /// 讀取XmlNode的資料Parsing至Message物件內
        /// </summary>
        /// <param name="parsingNode"></param>
        /// <returns></returns>
        internal static void ParsingFromXML(IMateParser obj, XmlNode parsingNode)
        {
            // Only public instance fields take part; properties are never filled.
            FieldInfo[] fields = obj.GetType().GetFields(BindingFlags.Instance | BindingFlags.Public);
            Type nodeType = parsingNode.GetType();
            MethodInfo GetterElement;
            // Looked up by reflection because XmlDocument and XmlElement each define
            // GetElementsByTagName but XmlNode does not. For other node kinds the method returns
            // without parsing, and AfterParsing is not called.
            GetterElement = nodeType.GetMethod("GetElementsByTagName", new Type[] { typeof(string) });
            if (GetterElement == null)
            {
                return;
            }
            foreach (FieldInfo fieldInfo in fields)
            {
                object[] args = new object[1];
                args[0] = fieldInfo.Name;
                // GetElementsByTagName searches all descendants, not just direct children. A tag
                // with a field's name nested deeper, such as one inside FeedID, therefore counts
                // as a match for an outer field of the same name.
                XmlNodeList nodeList = (XmlNodeList)GetterElement.Invoke(parsingNode, args);
                // With no matching element, the field keeps its initializer or default value.
                if (nodeList.Count <= 0)
                {
                    continue;
                }
                // Two or more matching tags are handed to the object as a collection, and so is a
                // single match when the field is a list of parser objects.
                if (nodeList.Count > 1 || IsParserList(fieldInfo.FieldType))//表示此Field是Array
                {
                    obj.ParsingCollectionField(fieldInfo, nodeList);
                    continue;
                }
                else//表示此Field是字串物件
                {
                    XmlNode node = nodeList[0];
                    // Elements with child elements, and empty elements, have no text child. These
                    // are handled as nested parser objects or passed to the object's node handler;
                    // for example, an empty <AlarmName/> goes to ParsingField(field, node).
                    if (!HasValueChild(node))
                    {
                        if (fieldInfo.FieldType.GetInterface("IMateParser") != null)
                        {
                            ParsingFromXML((IMateParser)fieldInfo.GetValue(obj), node);
                        }
                        else
                        {
                            obj.ParsingField(fieldInfo, node);
                        }
                        continue;
                    }
                    // Only one leading and one trailing newline are removed; spaces and other
                    // characters are kept.
                    string nodeValue = GetValue(node);
                    if (fieldInfo.FieldType.Equals(typeof(string)))
                    {
                        fieldInfo.SetValue(obj, nodeValue);
                        continue;
                    }
                    if (fieldInfo.FieldType.Equals(typeof(bool)))
                    {
                        fieldInfo.SetValue(obj, GetBoolean(nodeValue));
                        continue;
                    }
                    if (fieldInfo.FieldType.Equals(typeof(DateTime)))
                    {
                        fieldInfo.SetValue(obj, GetTimeStamp(nodeValue));
                        continue;
                    }
                    if (fieldInfo.FieldType.Equals(typeof(MateAlarmTypes)))
                    {
                        fieldInfo.SetValue(obj, GetAlarmType(nodeValue));
                        continue;
                    }
                    // Covers numeric and similar types. For example, "42" for an Int32 field
                    // becomes 42, while "abc" makes Parse throw, and the value then goes to the
                    // object's text handler.
                    MethodInfo ParsingMethod = fieldInfo.FieldType.GetMethod("Parse", new Type[] { typeof(string) });
                    if (ParsingMethod == null)
                    {
                        obj.ParsingField(fieldInfo, nodeValue);
                    }
                    else
                    {
                        try
                        {
                            fieldInfo.SetValue(obj, ParsingMethod.Invoke(null, new object[] { nodeValue }));
                        }
                        catch (Exception)
                        {
                            obj.ParsingField(fieldInfo, nodeValue);
                        }
                    }
                    continue;
                }
            }
            // Runs once, after every field of this object has been handled, including any nested
            // objects filled by recursion.
            obj.AfterParsing();
        }

        /// <summary>
        /// A List of IMateParser items, such as the Feed list of a StatusMsg.
        /// </summary>
        private static bool IsParserList(Type fieldType)
        {
            // True only for List<T> where T implements IMateParser. Such a field is handed over as
            // a collection even when only one element matches.
            return fieldType.IsGenericType && fieldType.GetGenericTypeDefinition() == typeof(List<>) &&
                fieldType.GetGenericArguments()[0].GetInterface("IMateParser") != null;
        }

        /// <summary>
        /// 取出Node的值(只支援第一層)
        /// </summary>
        /// <param name="node"></param>
        /// <returns></returns>
        internal static string GetValue(XmlNode node)
        {
            // Reads only the first child's text. For example, "\n123\n" becomes "123", and an
            // element without a text child gives an empty string.
            if (!HasValueChild(node))
            {
                return String.Empty;
            }
            //檢查是否有換行,先移除換行後再做Trim
            string _tmpString = node.FirstChild.Value;
            if (_tmpString.StartsWith("\n"))
            {
                _tmpString = _tmpString.Substring(1);
            }
            if (_tmpString.EndsWith("\n"))
            {
                _tmpString = _tmpString.Substring(0, _tmpString.Length - 1);
            }
            return _tmpString;
        }

        /// <summary>
        /// 取得Bool值
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        internal static bool GetBoolean(string value)
        {
            bool result = false;
            // TryParse accepts "true" and "false" in any case. "yes" and "no" are also accepted in
            // any case, and any other text gives false.
            if (Boolean.TryParse(value, out result))
            {
                return result;
            }
            switch (value.ToLower())
            {
                case "yes":
                    {
                        return true;
                    }
                case "no":
                    {
                        return false;
                    }
            }
            return false;
        }

        /// <summary>
        /// 將一個Unicode的16進制字串轉換成可Parsing的Unicode字串
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        internal static string GetUnicodeString(string value)
        {
            if (String.IsNullOrEmpty(value))
            {
                return String.Empty;
            }
            using (MemoryStream ms = new MemoryStream())
            {
                // Every two characters are read as one hex byte, and the bytes are decoded as
                // little-endian UTF-16 with NUL characters removed. For example, "41004200" gives
                // the bytes 41 00 42 00, which decode to "AB". An odd length or a non-hex pair
                // throws.
                for (int i = 0; i < value.Length; i += 2)
                {
                    ms.WriteByte(Convert.ToByte(value.Substring(i, 2), 16));
                }
                return Encoding.Unicode.GetString(ms.ToArray()).Replace("\0", "");
            }
        }

        /// <summary>
        /// 將1970年開始的Second轉換成DateTime
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        internal static DateTime GetTimeStamp(string value)
        {
            if (String.IsNullOrEmpty(value))
            {
                return DateTime.MinValue;
            }
            int seconds;
            // Empty or non-integer text gives DateTime.MinValue. Otherwise the value is added as
            // seconds to Constants.BaseTime, so "60" gives one minute after BaseTime.
            if (!Int32.TryParse(value, out seconds))
            {
                return DateTime.MinValue;
            }
            return Constants.BaseTime.AddSeconds(seconds);
        }

        /// <summary>
        /// 確認Node內是否有字串內容
        /// </summary>
        /// <param name="node"></param>
        /// <returns></returns>
        internal static bool HasValueChild(XmlNode node)
        {
            if (node.FirstChild == null)
            {
                return false;
            }
            // Text must be the first child, so a CDATA section or a child element counts as no
            // value.
            if (node.FirstChild.NodeType != XmlNodeType.Text)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// 取得Xml內的Point座標
        /// </summary>
        /// <param name="node"></param>
        /// <returns></returns>
        internal static Point GetPoint(XmlNode node)
        {
            // A missing or non-numeric coordinate stays 0. For example, <X>12</X> with no Y gives
            // (12, 0).
            int X = 0;
            int Y = 0;
            XmlNode XNode = node["X"];
            XmlNode YNode = node["Y"];
            if (XNode != null)
            {
                if (HasValueChild(XNode))
                {
                    if (!Int32.TryParse(XNode.FirstChild.Value, out X))
                    {
                        X = 0;
                    }
                }
            }
            if (YNode != null)
            {
                if (HasValueChild(YNode))
                {
                    if (!Int32.TryParse(YNode.FirstChild.Value, out Y))
                    {
                        Y = 0;
                    }
                }
            }
            return new Point(X, Y);
        }

        /// <summary>
        /// 取得Xml內的Rect範圍
        /// </summary>
        /// <param name="node"></param>
        /// <returns></returns>
        internal static Rectangle GetRect(XmlNode node)
        {
            // A missing corner counts as (0, 0). UpLeft (10, 20) and DownRight (110, 70) give a
            // rectangle of width 100 and height 50.
            Point UpLeft = Point.Empty;
            Point DownRight = Point.Empty;
            XmlNode UpLeftNode = node["UpLeft"];
            XmlNode DownRightNode = node["DownRight"];
            if (UpLeftNode != null)
            {
                UpLeft = GetPoint(UpLeftNode);
            }
            if (DownRightNode != null)
            {
                DownRight = GetPoint(DownRightNode);
            }
            return Rectangle.FromLTRB(UpLeft.X, UpLeft.Y, DownRight.X, DownRight.Y);
        }

        internal static MateAlarmTypes GetAlarmType(string value)
        {
            // Enum member names are accepted directly. The text "No Reference Found", which
            // contains spaces, is mapped by hand, and any other text gives Unknown.
            if (!Enum.IsDefined(typeof(MateAlarmTypes), value))
            {
                switch (value)
                {
                    case "No Reference Found":
                        {
                            return MateAlarmTypes.NoReferenceFound;
                        }
                    default:
                        return MateAlarmTypes.Unknown;
                }
            }
            return (MateAlarmTypes)Enum.Parse(typeof(MateAlarmTypes), value);
        }
    }
}
