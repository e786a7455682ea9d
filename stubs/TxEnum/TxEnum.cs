// Stand-in for the recorder's outside enum library TxEnum: the enums and values AlneNix uses.
// TxEnum is a class here (not a namespace) because AlneNix reads TxEnum.__StreamIDs and
// TxEnum.__ChIDs as its members; CRTSPLive555 imports it with "using static".
using System.Collections.Generic;

public static class TxEnum
{
    public enum PackageType
    {
        Video = 0,
        Audio = 1
    }
    public enum RecAudioCodec
    {
        ADPCM = 0,
        PCMA = 1,
        PCMU = 2
    }
    public enum RecVideoCodec
    {
        H264 = 0
    }
    public enum FileStatus
    {
        New = 0,
        Used = 1,
        Full = 2,
        Recycle = 3,
        Bad = 4
    }
    public enum HDStatus
    {
        Normal = 0,
        Full = 1,
        Bad = 2
    }
    public enum NetConnectStatus
    {
        Disconnected = 0,
        Connected = 1
    }
    public enum AlarmLogType
    {
        Sensor = 0,
        Motion = 1,
        VLoss = 2,
        Disconnect = 3
    }
    public enum VideoSelectType
    {
        Disable = 0,
        Stream_Big = 1,
        Stream_Small = 2,
        Stream_Rec = 3,
        Stream_BS = 4,
        Stream_BR = 5,
        Stream_SR = 6,
        Stream_BSR = 7
    }
    public enum PDSupports
    {
        RecordingStream = 0
    }
    /// <summary>
    /// ch_C_S: stream S (0 master, 1 slave, 2 recording) of channel C.
    /// </summary>
    public enum StreamIDs
    {
            ch_0_0 = 0,
            ch_0_1 = 1,
            ch_0_2 = 2,
            ch_1_0 = 3,
            ch_1_1 = 4,
            ch_1_2 = 5,
            ch_2_0 = 6,
            ch_2_1 = 7,
            ch_2_2 = 8,
            ch_3_0 = 9,
            ch_3_1 = 10,
            ch_3_2 = 11,
            ch_4_0 = 12,
            ch_4_1 = 13,
            ch_4_2 = 14,
            ch_5_0 = 15,
            ch_5_1 = 16,
            ch_5_2 = 17,
            ch_6_0 = 18,
            ch_6_1 = 19,
            ch_6_2 = 20,
            ch_7_0 = 21,
            ch_7_1 = 22,
            ch_7_2 = 23,
            ch_8_0 = 24,
            ch_8_1 = 25,
            ch_8_2 = 26,
            ch_9_0 = 27,
            ch_9_1 = 28,
            ch_9_2 = 29,
            ch_10_0 = 30,
            ch_10_1 = 31,
            ch_10_2 = 32,
            ch_11_0 = 33,
            ch_11_1 = 34,
            ch_11_2 = 35,
            ch_12_0 = 36,
            ch_12_1 = 37,
            ch_12_2 = 38,
            ch_13_0 = 39,
            ch_13_1 = 40,
            ch_13_2 = 41,
            ch_14_0 = 42,
            ch_14_1 = 43,
            ch_14_2 = 44,
            ch_15_0 = 45,
            ch_15_1 = 46,
            ch_15_2 = 47
    }
    /// <summary>
    /// The three streams of each channel, by channel index.
    /// </summary>
    public static readonly StreamIDs[][] __StreamIDs;
    /// <summary>
    /// The channel index of each stream.
    /// </summary>
    public static readonly Dictionary<StreamIDs, int> __ChIDs = new Dictionary<StreamIDs, int>();

    static TxEnum()
    {
        __StreamIDs = new StreamIDs[16][];
        for (int ch = 0; ch < 16; ch++)
        {
            __StreamIDs[ch] = new StreamIDs[] { (StreamIDs)(ch * 3), (StreamIDs)(ch * 3 + 1), (StreamIDs)(ch * 3 + 2) };
            foreach (StreamIDs id in __StreamIDs[ch])
            {
                __ChIDs.Add(id, ch);
            }
        }
    }
}
