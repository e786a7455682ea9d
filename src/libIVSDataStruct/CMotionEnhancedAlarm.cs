/*
 * Parses an alarm descriptor: channel, type and an alarm flag, then, only when the flag is set,
 * the ROI index, ROI rectangle and a count-prefixed list of object entries. Each CObjectRectInfo
 * reads its rectangle, a length-prefixed image and a length-prefixed info block from the shared
 * stream, so entries must be read in order. ParsingRect reads the four Int16 edges for both
 * classes. The enums list the IVS type codes used here and by CIVSSettings, alarm checking results
 * and vendors.
 */
using libTools;
using System.Collections.Generic;
using System.Drawing;

namespace libIVSDataStruct
{
    public class CObjectRectInfo
    {
        public enum FlameROITypes : byte
        {
            Flame = 0,
            Smoke = 1,
        }

        public IVSTypes ivsType;
        public Rectangle objectRect = Rectangle.Empty;
        public byte[] objectImage;

        public bool isMask;

        public FlameROITypes flameType;

        internal CObjectRectInfo(IVSTypes IVSType, BEMemoryStream ms)
        {
            this.ivsType = IVSType;
            this.objectRect = CMotionEnhancedAlarm.ParsingRect(ms);

            // The image length is a 32-bit value capped at the bytes left, so a claimed 500 with
            // 100 remaining reads 100; zero or negative leaves objectImage null.
            int num = ms.ReadInt32();
            long available = ms.Length - ms.Position;
            if (num > available)
            {
                num = (int)available;
            }
            if (num > 0)
            {
                this.objectImage = new byte[num];
                ms.Read(this.objectImage, 0, this.objectImage.Length);
            }

            byte len_of_info_mask = (byte)ms.ReadByte();
            if (len_of_info_mask > 0)
            {
                byte[] info = new byte[len_of_info_mask];
                ms.Read(info, 0, info.Length);
                // Only the first info byte is used: a nonzero byte means a mask for Face, and for
                // Flame it selects Flame (0) or Smoke (1); other types ignore the block.
                switch (this.ivsType)
                {
                    case IVSTypes.Face:
                        this.isMask = info[0] > 0;
                        break;
                    case IVSTypes.Flame:
                        this.flameType = (FlameROITypes)info[0];
                        break;
                    default:
                        break;
                }
            }
        }

        public CObjectRectInfo(IVSTypes IVSType)
        {
            this.ivsType = IVSType;
        }
    }
    public class CMotionEnhancedAlarm
    {
        public int channel;
        public IVSTypes ivsType;
        public bool isAlarm;

        //只有产生告警时才有下面属性
        public int ROI_index;
        public Rectangle ROI_rect = Rectangle.Empty;
        public List<CObjectRectInfo> objectRectInfo;

        public CMotionEnhancedAlarm(byte[] descriptorData, int offset)
        {
            using (BEMemoryStream ms = new BEMemoryStream(descriptorData, offset, descriptorData.Length - offset))
            {
                this.channel = ms.ReadByte();
                this.ivsType = (IVSTypes)ms.ReadByte();
                this.isAlarm = ms.ReadBoolean();
                // A non-alarm descriptor ends here, so ROI_index stays 0 and objectRectInfo stays
                // null.
                if (!this.isAlarm)
                {
                    return;
                }

                this.ROI_index = ms.ReadByte();
                this.ROI_rect = ParsingRect(ms);
                this.objectRectInfo = new List<CObjectRectInfo>();
                byte len_of_objectRectInfo = (byte)ms.ReadByte();
                for (int i = 0; i < len_of_objectRectInfo; i++)
                {
                    this.objectRectInfo.Add(new CObjectRectInfo(this.ivsType, ms));
                }
            }
        }

        /// <summary>
        /// Reads left, top, right and bottom as Int16 and converts them with FromLTRB.
        /// </summary>
        internal static Rectangle ParsingRect(BEMemoryStream ms)
        {
            int left = ms.ReadInt16();
            int top = ms.ReadInt16();
            int right = ms.ReadInt16();
            int bottom = ms.ReadInt16();
            return Rectangle.FromLTRB(left, top, right, bottom);
        }
    }

    public enum AlarmCheckingResults
    {
        Normal = 0,
        AlarmTrigger = 1,
        AlarmStop = 2,
    }

    public enum IVSTypes : byte
    {
        DetectionZone = 0,
        Abandon = 1,
        Removal = 2,
        Face = 3,
        Tampering = 4,
        LPR = 5,
        Flame = 6,
        ForbiddenZone = 7,
        Tripwire = 8,
        Lost = 9,
        Crowd = 10,
        PeopleCounting = 11,
        Fighting = 12,
        Fall = 13,
        Loitering = 14,
        Occupied = 15,

        // Second names that frmIVSSetup uses for the same types.
        CameraTampering = Tampering,
        AbandonedObject = Abandon,
        RemovableObject = Removal,
        OccupiedRoad = Occupied,

        Motion = 255,
    }

    public enum IVSVendors : byte
    {
        TX = 0,
        TDV = 1,
        CYUT = 2,
    }
}
