/*
 * Holds licence plate results and the objects inside a region alarm. CLPRInfo reads and writes the
 * plate as a UTF-16 string with a one-byte length prefix, followed by a whitelist flag.
 * CIVSROIAlarmObject holds one object's polygon, image and loitering kind.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using libTools;
using System.Text;

namespace libIVSDataStruct
{
    /// <summary>
    /// 车辆牌照识别信息
    /// </summary>
    public class CLPRInfo : ICloneable
    {
        /// <summary>
        /// 识别出的牌照信息
        /// </summary>
        public string LPR_String = "";
        /// <summary>
        /// 是否白名单
        /// </summary>
        public bool isWhiteList;

        private CLPRInfo(string lprStr, bool whiteList)
        {
            LPR_String = lprStr;
            isWhiteList = whiteList;
        }

        public CLPRInfo(byte[] bData)
        {
            using (BEMemoryStream ms = new BEMemoryStream(bData))
            {
                // The encoding must match ToByteArray so that a written plate reads back
                // unchanged.
                ms.Encoding = Encoding.Unicode;
                LPR_String = ms.ReadStringAndLength(typeof(byte));
                isWhiteList = ms.ReadBoolean();
            }
        }

        public byte[] ToByteArray()
        {
            using (BEMemoryStream ms = new BEMemoryStream())
            {
                ms.Encoding = Encoding.Unicode;
                ms.WriteStringWithLength(this.LPR_String, typeof(byte));
                ms.WriteBoolean(isWhiteList);
                return ms.ToArray();
            }
        }

        /// <summary>
        /// Uses the private constructor to copy both fields without going through bytes.
        /// </summary>
        public object Clone() { return new CLPRInfo(LPR_String, isWhiteList); }
    }


    public class CIVSROIAlarmObject
    {
        public enum LoiteringTypes : byte
        {
            abandon = 0x01,
            loitering = 0x02,
        }

        public int roiIndex;
        public List<Point> Points = new List<Point>();
        public byte[] image;
        public LoiteringTypes type;

        /// <summary>
        /// The constructor is internal, so only code in this assembly, such as the CIVSAlarm
        /// parser, creates these objects.
        /// </summary>
        internal CIVSROIAlarmObject(int ROIIndex)
        {
            roiIndex = ROIIndex;
        }
    }
}
