/*
 * Lists WAVE audio channel counts, sample rates and the PCM format tag, each stored in an integer
 * type the width of its WAVE header field.
 */
namespace libTools
{
    public enum AudioChannels : ushort
    {
        Mono = 1,
        Stereo = 2
    }

    public enum SampleRates : uint
    {
        SR_8000 = 8000,
        SR_24000 = 24000,
        SR_44100 = 44100,
        SR_48000 = 48000
    }

    public enum WAVEFORMATS : ushort
    {
        WAVE_FORMAT_PCM = 1,
    }

}
