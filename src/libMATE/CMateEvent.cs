/*
 * Event data for one received XML message. SetXmlDoc stores the document and parses it at once
 * into a typed message object through MateXmlHelper. MessageType is read again from the document's
 * root element on each access. The JPEG and layout buffers are set from inside the library and are
 * read-only to callers.
 */
using System;
using System.Xml;
using MateUtil;

namespace libMATE
{
    /// <summary>
    /// CMate模組觸發訊息事件類別專屬Xml事件
    /// </summary>
    public class CMateEvent : EventArgs
    {
        /// <summary>
        /// Xml內文
        /// </summary>
        private XmlDocument _doc;
        /// <summary>
        /// Xml內文
        /// </summary>
        public XmlDocument doc
        {
            get
            {
                return this._doc;
            }
        }
        /// <summary>
        /// 當Xml讀入後可以執行Parsing Xml成對應的Message物件
        /// </summary>
        /// <param name="XmlDoc"></param>
        public void SetXmlDoc(XmlDocument XmlDoc)
        {
            // Message becomes null when the root element does not map to a known message class.
            _doc = XmlDoc;
            _msg = MateXmlHelper.ParsingFromXML(_doc);
        }

        internal Byte[] _jpegBuffer;

        public Byte[] jpegBuffer
        {
            get
            {
                return this._jpegBuffer;
            }
        }

        internal Byte[] _layoutBuffer;

        public Byte[] layoutBuffer
        {
            get
            {
                return this._layoutBuffer;
            }
        }

        private IMateParser _msg;
        /// <summary>
        /// Xml的類型,由後台回傳的內部判斷決定,前台目前只能讀取StatusMsg
        /// </summary>
        public MesasgeTypes MessageType
        {
            get
            {
                // Returns Unknown until SetXmlDoc has been called, because a null document maps to
                // Unknown.
                return MateXmlHelper.GetMessageType(_doc);
            }
        }
        /// <summary>
        /// 對應至Xml類型的Message物件
        /// </summary>
        public IMateParser Message
        {
            get
            {
                return this._msg;
            }
        }

        readonly public MateHeader header = new MateHeader();

    }
}
