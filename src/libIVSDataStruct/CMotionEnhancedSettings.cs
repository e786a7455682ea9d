/*
 * Holds enhanced detection settings for one channel and converts them to and from a descriptor:
 * channel byte, type byte, then fields for that type. Only Face has extra fields (detect mode,
 * mask flag and snapshot flag); for any other type only the two header bytes are written. Reading
 * and writing use the same field order.
 */
using System;
using libTools;
namespace libIVSDataStruct
{
    public class CMotionEnhancedSettings
    {
        public enum FaceDetectModes : byte
        {
            Single=0, Multi=1,
        }
        public int channel;
        public IVSTypes ivsType;
        public FaceDetectModes DetectMode;
        public bool maskEnabled;
        public bool snapJPGEnabled;

        /// <summary>
        /// Leaves channel at 0, DetectMode at Single and both flags false until they are set.
        /// </summary>
        public CMotionEnhancedSettings(IVSTypes IVSType)
        {
            ivsType = IVSType;            
        }

        public CMotionEnhancedSettings(byte[] descriptorData, int offset)
        {
            using (BEMemoryStream ms = new BEMemoryStream(descriptorData, offset, descriptorData.Length - offset))
            {
                channel = ms.ReadByte();
                ivsType = (IVSTypes)(byte)ms.ReadByte();
                switch(ivsType)
                {
                    case IVSTypes.Face:
                        DetectMode = (FaceDetectModes)(byte)ms.ReadByte();
                        maskEnabled = ms.ReadBoolean();
                        snapJPGEnabled = ms.ReadBoolean();
                        break;
                }
            }
        }

        public byte[] ToDescriptorData()
        {
            using (BEMemoryStream ms = new BEMemoryStream())
            {
                // channel is an int, but only its low byte is written, which matches the single
                // byte the parsing constructor reads.
                ms.WriteByte((byte)channel);
                ms.WriteByte((byte)ivsType);
                switch(ivsType)
                {
                    case IVSTypes.Face:
                        ms.WriteByte((byte)DetectMode);
                        ms.WriteBoolean(maskEnabled);
                        ms.WriteBoolean(snapJPGEnabled);
                        break;
                }
                return ms.ToArray();
            }
        }
    }
}
