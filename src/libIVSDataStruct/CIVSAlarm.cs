/*
 * Decodes alarm descriptors and holds detection-region settings. The CIVSAlarm constructor reads
 * the channel and the detection type, then picks a field layout by type. Region-based types read a
 * polygon, an optional JPEG and an info block. Tampering and fighting read one flag, and people
 * counting reads two counts. Loitering and fall read a flag, a polygon and a list of objects, each
 * with its own polygon, image and info. CIVSRegion is a plain settings record whose Clone goes
 * through CSerializer.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.IO;
using libTools;

namespace libIVSDataStruct
{
    public class CIVSAlarm
    {
        public int channel;
        public IVSTypes ivsType;        
        public byte[] image;
        public byte ROI_index;
        public List<Point> Points;
        public bool isAlarm;        
        public CLPRInfo LPRInfo;
        public int PeopleCountingNumber;
        public int opposite_number;

        public List<CIVSROIAlarmObject> objectInfo = new List<CIVSROIAlarmObject>();

        public CIVSAlarm(byte[] descriptorData, int offset)
        {
            // The stream runs from offset to the end of the array, so bytes left after the fields
            // are ignored.
            using (BEMemoryStream ms = new BEMemoryStream(descriptorData, offset, descriptorData.Length - offset))
            {
                channel = ms.ReadByte();
                ivsType = (IVSTypes)(byte)ms.ReadByte();
                switch(ivsType)
                {
                    // DetectionZone has no statements of its own, so it shares the region-based
                    // layout of the cases below it.
                    case IVSTypes.DetectionZone:

                    case IVSTypes.Abandon:
                    case IVSTypes.Removal:
                    case IVSTypes.Face:                    
                    case IVSTypes.LPR:
                    case IVSTypes.Occupied:
                        this.ROI_index = (byte)ms.ReadByte();
                        byte pointCount = (byte)ms.ReadByte();
                        Points = new List<Point>();
                        for(int i = 0 ; i < pointCount ; i ++)
                        {
                            int x, y;
                            x = ms.ReadInt32();
                            y = ms.ReadInt32();
                            Points.Add(new Point(x, y));
                        }

                        // A length of zero or less means there is no image, and image stays null.
                        int jpgDataLen = ms.ReadInt32();
                        if(jpgDataLen > 0)
                        {
                            CheckRemaining(ms, jpgDataLen);
                            image = new byte[jpgDataLen];
                            ms.Read(image, 0, image.Length);
                        }

                        // For LPR the info block holds a CLPRInfo, and a non-empty plate string
                        // sets the alarm flag. For other types a nonzero first byte marks an
                        // alarm. With info_len 0, isAlarm keeps its default of false.
                        byte info_len = (byte)ms.ReadByte();
                        if(info_len > 0)
                        {
                            byte[] info_bAry = new byte[info_len];
                            ms.Read(info_bAry, 0, info_bAry.Length);
                            if(ivsType == IVSTypes.LPR)
                            {
                                this.LPRInfo = new CLPRInfo(info_bAry);
                                isAlarm = !string.IsNullOrEmpty(LPRInfo.LPR_String);
                            }
                            else this.isAlarm = info_bAry[0] > 0;
                        }
                        break;

                    case IVSTypes.Tampering:
                    case IVSTypes.Fighting:
                        this.isAlarm = ms.ReadBoolean();
                        break;

                    // People counting fills only the two counters; isAlarm stays false and Points
                    // stays null.
                    case IVSTypes.PeopleCounting:
                        PeopleCountingNumber = ms.ReadInt32();
                        opposite_number = ms.ReadInt32();
                        break;

                    // Unlike the region-based layout, the alarm flag comes before the polygon
                    // here, and the object list follows it.
                    case IVSTypes.Loitering: case IVSTypes.Fall:
                        ROI_index = (byte)ms.ReadByte();
                        this.isAlarm = ms.ReadBoolean();
                        pointCount = (byte)ms.ReadByte();
                        Points = new List<Point>();
                        for(int i = 0 ; i < pointCount; i ++)
                        {
                            int x, y;
                            x = ms.ReadInt32();
                            y = ms.ReadInt32();
                            Points.Add(new Point(x, y));
                        }
                        byte object_count = (byte)ms.ReadByte();
                        this.objectInfo = new List<CIVSROIAlarmObject>();
                        for(int i = 0 ; i < object_count; i ++)
                        {
                            // Each object is tagged with the region index read above and added to
                            // the list before its fields are filled.
                            CIVSROIAlarmObject roiObj = new CIVSROIAlarmObject(this.ROI_index);
                            this.objectInfo.Add(roiObj);
                            pointCount = (byte)ms.ReadByte();
                            for(int k = 0 ; k < pointCount; k ++)
                            {
                                int x, y;
                                x = ms.ReadInt32();
                                y = ms.ReadInt32();
                                roiObj.Points.Add(new Point(x, y));
                            }
                            jpgDataLen = ms.ReadInt32();
                            if(jpgDataLen > 0)
                            {
                                CheckRemaining(ms, jpgDataLen);
                                roiObj.image = new byte[jpgDataLen];
                                ms.Read(roiObj.image, 0, roiObj.image.Length);
                            }

                            info_len = (byte)ms.ReadByte();
                            if (info_len > 0)
                            {
                                byte[] info_bAry = new byte[info_len];
                                ms.Read(info_bAry, 0, info_bAry.Length);
                                switch (ivsType)
                                {
                                    // Only loitering objects take a type from the first info byte.
                                    // For Fall the block is read and dropped, which keeps the
                                    // stream aligned for the next object.
                                    case IVSTypes.Loitering:
                                        roiObj.type = (CIVSROIAlarmObject.LoiteringTypes)info_bAry[0];
                                        break;
                                }   
                            }
                        }

                        break;
                }
            }
        }

        /// <summary>
        /// Throws InvalidDataException when the declared length is larger than the bytes left
        /// between Position and Length, so a bad length fails before the array is allocated.
        /// </summary>
        private static void CheckRemaining(BEMemoryStream ms, int length)
        {
            if (length > ms.Length - ms.Position)
                throw new InvalidDataException("Image length exceeds the remaining descriptor data.");
        }
    }

    
    public class CIVSRegion : ICloneable
    {
        public List<Point> Points;
        public bool enabled;
        /// <summary>
        /// Defaults are sensitivity 1, seconds from CIVSSettings and 100 for each algorithm
        /// parameter below; the constructor also sets enabled to true.
        /// </summary>
        public byte sensitivity = 1;
        public byte currentValue;
        public byte filter;

        public byte seconds = CIVSSettings.LOITERING_SECONDS_DEF;
        public string name = string.Empty;

        public bool hasNameSettings;
        public bool hasAlgorithmParameters;

        public byte complex = 100;
        public byte car_front = 100;
        public byte licenseplate = 100;
        public byte wheel = 100;
        public byte background = 100;

        public CIVSRegion()
        {
            enabled = true;
            sensitivity = 1;
            Points = new List<Point>();
        }

        /// <summary>
        /// Returns a separate instance built by serializing this region and deserializing the
        /// result.
        /// </summary>
        public object Clone()
        {
            return CSerializer.Deserialize<CIVSRegion>(CSerializer.Serialize(this));
        }
    }
}
