/*
 * Maps codec and stream FourCC names to their 32-bit values, with Empty as zero.
 */
namespace libTools
{
    public enum fccCodec : uint
    {
        Empty = 0x00000000,
        MJPG = 0x47504A4D,
        auds = 0x73647561,
        H264 = 0x34363248,
        MPG4 = 0x3447504D,
        DRAW = 0x57415244,
        TEXT = 0x73747874,
    }
}
