/*
 * Records which detection types are enabled on a channel. It is parsed from and written back to a
 * descriptor of channel byte, count byte and one type byte per detection. Tampering is kept as a
 * separate flag, not in the list. Clone copies by writing the descriptor and parsing it again.
 */
using System;
using System.Collections.Generic;
using libTools;

namespace libIVSDataStruct
{
    public class CIVSCurrentDetections : ICloneable
    {
        public byte channel;
        public List<IVSTypes> currentDetections;
        public bool cameraTamperingEnabled;

        private CIVSCurrentDetections() { }
        public CIVSCurrentDetections(byte[] descriptorData, int offset)
        {
            currentDetections = new List<IVSTypes>();
            cameraTamperingEnabled = false;

            using (BEMemoryStream ms = new BEMemoryStream(descriptorData, offset, descriptorData.Length - offset))
            {
                channel = (byte)ms.ReadByte();
                byte ivsDetectionCount = (byte)ms.ReadByte();
                for (int i = 0 ; i < ivsDetectionCount; i ++)
                {
                    IVSTypes detectionType = (IVSTypes)(byte)ms.ReadByte();
                    // Tampering sets the flag and duplicates are dropped; e.g. types [Tampering,
                    // Face, Face] give the list [Face] with the flag set.
                    if(detectionType == IVSTypes.Tampering) { cameraTamperingEnabled = true; continue; }
                    if (currentDetections.Contains(detectionType)) continue;
                    currentDetections.Add(detectionType);
                }
            }
        }

        public CIVSCurrentDetections(byte ch)
        {
            channel = ch;
            currentDetections = new List<IVSTypes>();
            cameraTamperingEnabled = false;
        }

        public byte[] ToDescriptorData()
        {
            using (BEMemoryStream ms = new BEMemoryStream())
            {
                ms.WriteByte(channel);
                byte ivsDetectionCount = (byte)currentDetections.Count;
                // The written count includes tampering, which is written after the list entries.
                // The example above is written back as count 2, Face, Tampering.
                if (cameraTamperingEnabled) ivsDetectionCount += 1;

                ms.WriteByte(ivsDetectionCount);                
                int i = 0;
                while(i < currentDetections.Count) { ms.WriteByte((byte)currentDetections[i++]); }

                if (cameraTamperingEnabled) ms.WriteByte((byte)IVSTypes.Tampering);
                return ms.ToArray();
            }
        }

        public object Clone()
        {
            return new CIVSCurrentDetections(this.ToDescriptorData(), 0);
        }
    }
}
