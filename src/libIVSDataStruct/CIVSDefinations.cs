/*
 * Describes what a device supports for each detection type: vendor, maximum region count, polygon
 * regions or not, and maximum point count. ParsingDefinations reads a count byte, then five fields
 * per entry, and indexes the entries by detection type.
 */
using System.Collections.Generic;
using libTools;

namespace libIVSDataStruct
{
    public class CIVSDefinations
    {
        public IVSTypes detectionType;
        public IVSVendors vender;
        public byte max_ROI_Count;
        public bool isPolygon;
        public byte max_Point_Count;

        public CIVSDefinations(IVSTypes ivsType, IVSVendors ivsVender, byte ROIMax, bool IsPolygon, byte PointMax)
        {
            detectionType = ivsType;
            vender = ivsVender;
            max_ROI_Count = ROIMax;
            isPolygon = IsPolygon;
            max_Point_Count = PointMax;
        }

        private CIVSDefinations() { }

        public static Dictionary<IVSTypes, CIVSDefinations> ParsingDefinations(byte[] descriptorData, int offset)
        {
            Dictionary<IVSTypes, CIVSDefinations> retAry = new Dictionary<IVSTypes, CIVSDefinations>();
            using (BEMemoryStream ms = new BEMemoryStream(descriptorData, offset, descriptorData.Length - offset))
            {
                // A count of 0 gives an empty dictionary.
                int ivsTypeCount = ms.ReadByte();
                for(int i = 0 ; i < ivsTypeCount ; i ++)
                {
                    CIVSDefinations def = new CIVSDefinations();
                    def.detectionType = (IVSTypes)(byte)ms.ReadByte();
                    def.vender = (IVSVendors)(byte)ms.ReadByte();
                    def.max_ROI_Count = (byte)ms.ReadByte();
                    def.isPolygon = ms.ReadBoolean();
                    def.max_Point_Count = (byte)ms.ReadByte();
                    // Dictionary.Add throws ArgumentException if the same detection type appears
                    // twice in the descriptor.
                    retAry.Add(def.detectionType, def);
                }
            }            
            return retAry;
        }
    }
}
