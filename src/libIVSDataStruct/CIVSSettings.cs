/*
 * Holds one channel's settings for a single IVS type and converts them to and from a binary
 * descriptor read and written through BEMemoryStream. The descriptor constructor parses the
 * channel, the type, a list of regions, and then type-specific trailing fields. Each region
 * carries vertices and a length-prefixed, type-specific parameter block. ToDescriptorData writes
 * the same layout back. Before parsing, Regions is filled with max_ROI_Count default slots from
 * the CIVSDefinations entry, and each parsed region overwrites the slot its index names.
 * Sensitivity, seconds, filter and algorithm bytes read from the stream are clamped to the MIN/MAX
 * constants, and Clone works by serializing and parsing again.
 */
using libTools;
using System;
using System.Collections.Generic;
using System.Drawing;

namespace libIVSDataStruct
{
    public class CIVSSettings : ICloneable
    {
        /// <summary>
        /// Each MIN/MAX pair is applied by CheckAndSetValue to values read from a descriptor, and
        /// each DEF seeds a field or a new region; for example a Removal sensitivity byte of 9
        /// becomes 5 and 0 becomes 1.
        /// </summary>
        public const byte REMOVAL_SENSITIVITY_MIN = 1;
        public const byte REMOVAL_SENSITIVITY_MAX = 5;
        public const byte REMOVAL_SENSITIVITY_DEF = 3;

        public const byte TAMPERING_SENSITIVITY_MIN = 1;
        public const byte TAMPERING_SENSITIVITY_MAX = 10;
        public const byte TAMPERING_SENSITIVITY_DEF = 5;

        public const byte PEOPLECOUNTING_PARALLEL_NUM_MIN = 1;
        public const byte PEOPLECOUNTING_PARALLEL_NUM_MAX = 5;
        public const byte PEOPLECOUNTING_PARALLEL_NUM_DEF = 3;

        public const byte FIGHTING_SENSITIVITY_MIN = 1;
        public const byte FIGHTING_SENSITIVITY_MAX = 10;
        public const byte FIGHTING_SENSITIVITY_DEF = 5;

        public const ushort FIGHTING_ALARM_INTERVAL_MIN = 1;
        public const ushort FIGHTING_ALARM_INTERVAL_MAX = 600;
        public const ushort FIGHTING_ALARM_INTERVAL_DEF = 5;

        public const ushort FIGHTING_HUMAN_HEIGHT_MIN = 0;
        public const ushort FIGHTING_HUMAN_HEIGHT_MAX = 120;
        public const ushort FIGHTING_HUMAN_HEIGHT_DEF = 60;

        public const byte FALL_SENSITIVITY_MIN = 1;
        public const byte FALL_SENSITIVITY_MAX = 5;
        public const byte FALL_SENSITIVITY_DEF = 3;

        public const byte LOITERING_SENSITIVITY_MIN = 1;
        public const byte LOITERING_SENSITIVITY_MAX = 5;
        public const byte LOITERING_SENSITIVITY_DEF = 3;

        /// <summary>
        /// Bounds for a Loitering region's seconds byte: a read value of 1 is raised to 3 and 20 is
        /// lowered to 10.
        /// </summary>
        public const byte LOITERING_SECONDS_MIN = 3;
        public const byte LOITERING_SECONDS_MAX = 10;
        public const byte LOITERING_SECONDS_DEF = 5;

        /// <summary>
        /// The Occupied threshold is stored in region.sensitivity and its range spans the whole
        /// byte, so clamping never changes it; 70 is the sensitivity given to new Occupied regions.
        /// </summary>
        public const byte OCCUPIED_THRESHOLD_MIN = 0;
        public const byte OCCUPIED_THRESHOLD_MAX = 255;
        public const byte OCCUPIED_THRESHOLD_DEF = 70;

        public const byte OCCUPIED_FILTER_MIN = 0;
        public const byte OCCUPIED_FILTER_MAX = 5;
        public const byte OCCUPIED_FILTER_DEF = 0;

        /// <summary>
        /// Shared range for the five Occupied algorithm bytes (complex, car_front, licenseplate,
        /// wheel, background); a read value of 150 becomes 100.
        /// </summary>
        public const byte OCCUPIED_ALGORITHM_PARA_MIN = 0;
        public const byte OCCUPIED_ALGORITHM_PARA_MAX = 100;

        /// <summary>
        /// Definition for ivsType, whose max_ROI_Count fixes how many region slots exist; it stays
        /// unset when a parsed type is missing from the dictionary.
        /// </summary>
        public CIVSDefinations defination;

        /// <summary>
        /// Written as a single byte, so only values 0 to 255 survive a round trip.
        /// </summary>
        public int channel;
        public IVSTypes ivsType;
        public bool enabled = true;
        /// <summary>
        /// One slot per ROI index up to max_ROI_Count, filled with defaults by InitRegions; it
        /// stays null when parsing met a type not in the dictionary.
        /// </summary>
        public List<CIVSRegion> Regions;

        /// <summary>
        /// 根据 ROI 索引，获取区域显示名称
        /// </summary>
        public string GetRegionNameDisplayText(int regionIndex)
        {
            // Labels are one-based: index 0 falls back to "1", and with the name "Gate" it becomes
            // "Gate(1)".
            string defaultText = (regionIndex + 1).ToString();

            // A null list, an index outside the list, or a region without a usable name all fall
            // back to the bare number.
            if (this.Regions == null)
            {
                return defaultText;
            }

            if (regionIndex < 0)
            {
                return defaultText;
            }

            if (regionIndex >= this.Regions.Count)
            {
                return defaultText;
            }

            CIVSRegion region = this.Regions[regionIndex];

            // A name counts only when hasNameSettings is set, which the LPR and Occupied parsers
            // do when their blocks carry a name.
            if (region.hasNameSettings == false || string.IsNullOrEmpty(region.name))
            {
                return defaultText;
            }

            return string.Format("{0}({1})", region.name, (regionIndex + 1).ToString());
        }

        /// <summary>
        /// 无法解析视频参数、业务类型不支持参数等情况下参数不可用
        /// </summary>
        public bool isValid;

        /// <summary>
        /// 目前只支持画面移动检测
        /// </summary>
        public byte cameraTamperingSensitivity = TAMPERING_SENSITIVITY_DEF;

        /// <summary>
        /// 目前支持画面移动检测
        /// </summary>
        public int block_width;
        /// <summary>
        /// block_width and block_height are read and written only for DetectionZone, as two Int32
        /// values after the region list.
        /// </summary>
        public int block_height;

        /// <summary>
        /// 目前支持人员计数
        /// </summary>
        public byte parallel_num = PEOPLECOUNTING_PARALLEL_NUM_DEF;

        /// <summary>
        /// 目前支持打架斗殴
        /// </summary>
        public byte fightingSensitivity = FIGHTING_SENSITIVITY_DEF;
        /// <summary>
        /// Fighting's tail is a sensitivity byte followed by these two UInt16 values, read as they
        /// come without clamping.
        /// </summary>
        public ushort fightingAlarmInterval = FIGHTING_ALARM_INTERVAL_DEF;
        public ushort fightingHumanHeight = FIGHTING_HUMAN_HEIGHT_DEF;

        /// <summary>
        /// 目前支持车牌识别
        /// </summary>
        public bool isCalibrateRectSizeEditable;
        /// <summary>
        /// Serialized for LPR as four Int16 edges; it stays Empty until a descriptor supplies at
        /// least nine trailing bytes.
        /// </summary>
        public Rectangle calibrate_rect = Rectangle.Empty;

        private CIVSSettings() { }

        /// <summary>
        /// 分析 SEI 的描述符数据
        /// </summary>
        public CIVSSettings(Dictionary<IVSTypes, CIVSDefinations> definations, byte[] descriptorData, int offset, int dataLength)
        {
            // Parsing runs over the slice given by offset and dataLength, and the stream is
            // disposed once it returns.
            using (BEMemoryStream ms = new BEMemoryStream(descriptorData, offset, dataLength))
            {
                this.ParsingDescriptorData(definations, ms);
            }
        }

        /// <summary>
        /// Builds settings from a definition alone: enabled, with max_ROI_Count default regions and
        /// the other fields at their DEF values.
        /// </summary>
        public CIVSSettings(IVSTypes IVSType, CIVSDefinations def)
        {
            this.defination = def;
            this.ivsType = IVSType;
            this.enabled = true;
            this.InitRegions();
        }

        /// <summary>
        /// Replaces Regions with max_ROI_Count default slots; defination must be set first, and
        /// AddEmptyROI's capacity check stops the loop from adding more.
        /// </summary>
        private void InitRegions()
        {
            this.Regions = new List<CIVSRegion>();
            for (int i = 0; i < this.defination.max_ROI_Count; i++)
            {
                this.AddEmptyROI();
            }
        }

        /// <summary>
        /// Each parameter parser reads from a stream holding only this ROI's block, so reading less
        /// than the block leaves the outer descriptor aligned. A Position &gt;= Length check marks
        /// where an optional trailing field is absent.
        /// </summary>
        private void ParsingROIParameters_DetectionZone(BEMemoryStream ms_roi_para, CIVSRegion region)
        {
            region.enabled = ms_roi_para.ReadBoolean();
        }

        private void ParsingROIParameters_Abandon(BEMemoryStream ms_roi_para, CIVSRegion region)
        {
            region.enabled = ms_roi_para.ReadBoolean();
        }

        /// <summary>
        /// Removal block: a clamped sensitivity, then an optional enabled flag; a one-byte block
        /// leaves enabled as the new CIVSRegion set it.
        /// </summary>
        private void ParsingROIParameters_Removal(BEMemoryStream ms_roi_para, CIVSRegion region)
        {
            region.sensitivity = (byte)ms_roi_para.ReadByte();
            CheckSensitivity(this.ivsType, ref region.sensitivity);

            if (ms_roi_para.Position >= ms_roi_para.Length)
            {
                return;
            }
            region.enabled = ms_roi_para.ReadBoolean();
        }

        /// <summary>
        /// LPR block: enabled, then an optional length-prefixed name; reading a name sets
        /// hasNameSettings so WriteROIParameters_LPR writes it back.
        /// </summary>
        private void ParsingROIParameters_LPR(BEMemoryStream ms_roi_para, CIVSRegion region)
        {
            region.enabled = ms_roi_para.ReadBoolean();

            if (ms_roi_para.Position >= ms_roi_para.Length)
            {
                return;
            }

            region.hasNameSettings = true;
            region.name = ms_roi_para.ReadStringAndLength();
        }

        private void ParsingROIParameters_Fall(BEMemoryStream ms_roi_para, CIVSRegion region)
        {
            region.sensitivity = (byte)ms_roi_para.ReadByte();
            CheckSensitivity(this.ivsType, ref region.sensitivity);
            if (ms_roi_para.Position >= ms_roi_para.Length)
            {
                return;
            }
            region.enabled = ms_roi_para.ReadBoolean();
        }

        /// <summary>
        /// Loitering has two required bytes, sensitivity and seconds, before the optional enabled
        /// flag.
        /// </summary>
        private void ParsingROIParameters_Loitering(BEMemoryStream ms_roi_para, CIVSRegion region)
        {
            region.sensitivity = (byte)ms_roi_para.ReadByte();
            CheckSensitivity(this.ivsType, ref region.sensitivity);

            region.seconds = (byte)ms_roi_para.ReadByte();
            CheckAndSetValue(ref region.seconds, LOITERING_SECONDS_MIN, LOITERING_SECONDS_MAX);

            if (ms_roi_para.Position >= ms_roi_para.Length)
            {
                return;
            }
            region.enabled = ms_roi_para.ReadBoolean();
        }

        /// <summary>
        /// Occupied fields are nested optional steps. After the sensitivity byte come enabled,
        /// filter, the five algorithm bytes and a name, each read only if bytes remain after the
        /// one before.
        /// </summary>
        private void ParsingROIParameters_Occupied(BEMemoryStream ms_roi_para, CIVSRegion region)
        {
            region.sensitivity = (byte)ms_roi_para.ReadByte();
            CheckSensitivity(this.ivsType, ref region.sensitivity);

            if (ms_roi_para.Position >= ms_roi_para.Length)
            {
                return;
            }
            region.enabled = ms_roi_para.ReadBoolean();

            if (ms_roi_para.Position >= ms_roi_para.Length)
            {
                return;
            }
            region.filter = (byte)ms_roi_para.ReadByte();
            CheckAndSetValue(ref region.filter, OCCUPIED_FILTER_MIN, OCCUPIED_FILTER_MAX);

            if (ms_roi_para.Position >= ms_roi_para.Length)
            {
                return;
            }

            // The algorithm block is present only after filter; the flag makes the writer include
            // these five bytes, and the name only after them.
            region.hasAlgorithmParameters = true;

            region.complex = (byte)ms_roi_para.ReadByte();
            region.car_front = (byte)ms_roi_para.ReadByte();
            region.licenseplate = (byte)ms_roi_para.ReadByte();
            region.wheel = (byte)ms_roi_para.ReadByte();
            region.background = (byte)ms_roi_para.ReadByte();

            // Each algorithm byte is clamped to 0 to 100 after all five are read.
            CheckAndSetValue(ref region.complex, OCCUPIED_ALGORITHM_PARA_MIN, OCCUPIED_ALGORITHM_PARA_MAX);
            CheckAndSetValue(ref region.car_front, OCCUPIED_ALGORITHM_PARA_MIN, OCCUPIED_ALGORITHM_PARA_MAX);
            CheckAndSetValue(ref region.licenseplate, OCCUPIED_ALGORITHM_PARA_MIN, OCCUPIED_ALGORITHM_PARA_MAX);
            CheckAndSetValue(ref region.wheel, OCCUPIED_ALGORITHM_PARA_MIN, OCCUPIED_ALGORITHM_PARA_MAX);
            CheckAndSetValue(ref region.background, OCCUPIED_ALGORITHM_PARA_MIN, OCCUPIED_ALGORITHM_PARA_MAX);

            if (ms_roi_para.Position >= ms_roi_para.Length)
            {
                return;
            }

            region.hasNameSettings = true;
            region.name = ms_roi_para.ReadStringAndLength();
        }

        /// <summary>
        /// Encodes one region's type-specific block. Face, Tampering and types without a writer
        /// give an empty array, which the caller writes as length 0 and the parser then skips.
        /// </summary>
        private byte[] GetROIParameters(CIVSRegion region)
        {
            using (BEMemoryStream ms = new BEMemoryStream())
            {
                switch (this.ivsType)
                {
                    case IVSTypes.DetectionZone:
                        this.WriteROIParameters_DetectionZone(region, ms);
                        break;
                    case IVSTypes.Abandon:
                        this.WriteROIParameters_Abandon(region, ms);
                        break;
                    case IVSTypes.Removal:
                        this.WriteROIParameters_Removal(region, ms);
                        break;
                    case IVSTypes.LPR:
                        this.WriteROIParameters_LPR(region, ms);
                        break;
                    case IVSTypes.Fall:
                        WriteROIParameters_Fall(region, ms);
                        break;
                    case IVSTypes.Loitering:
                        WriteROIParameters_Loitering(region, ms);
                        break;
                    case IVSTypes.Occupied:
                        WriteROIParameters_Occupied(region, ms);
                        break;
                    case IVSTypes.Face:
                        break;
                    case IVSTypes.Tampering:
                        break;
                    default:
                        break;
                }

                return ms.ToArray();
            }
        }

        /// <summary>
        /// Each writer emits fields in the order its ParsingROIParameters_ counterpart reads them;
        /// changing one side alone shifts every later field.
        /// </summary>
        private void WriteROIParameters_DetectionZone(CIVSRegion region, BEMemoryStream ms_roi_para)
        {
            ms_roi_para.WriteBoolean(region.enabled);
        }

        private void WriteROIParameters_Abandon(CIVSRegion region, BEMemoryStream ms_roi_para)
        {
            ms_roi_para.WriteBoolean(region.enabled);
        }

        private void WriteROIParameters_Removal(CIVSRegion region, BEMemoryStream ms_roi_para)
        {
            ms_roi_para.WriteByte(region.sensitivity);
            ms_roi_para.WriteBoolean(region.enabled);
        }

        private void WriteROIParameters_LPR(CIVSRegion region, BEMemoryStream ms_roi_para)
        {
            ms_roi_para.WriteBoolean(region.enabled);

            if (region.hasNameSettings == false)
            {
                return;
            }

            ms_roi_para.WriteStringWithLength(region.name);
        }

        private void WriteROIParameters_Fall(CIVSRegion region, BEMemoryStream ms_roi_para)
        {
            ms_roi_para.WriteByte(region.sensitivity);
            ms_roi_para.WriteBoolean(region.enabled);
        }

        private void WriteROIParameters_Loitering(CIVSRegion region, BEMemoryStream ms_roi_para)
        {
            ms_roi_para.WriteByte(region.sensitivity);
            ms_roi_para.WriteByte(region.seconds);
            ms_roi_para.WriteBoolean(region.enabled);
        }

        /// <summary>
        /// Optional parts are written only when their flag is set, and the name only after the
        /// algorithm bytes, matching how the parser infers both flags from the remaining length.
        /// </summary>
        private void WriteROIParameters_Occupied(CIVSRegion region, BEMemoryStream ms_roi_para)
        {
            ms_roi_para.WriteByte(region.sensitivity);
            ms_roi_para.WriteBoolean(region.enabled);
            ms_roi_para.WriteByte(region.filter);

            if (region.hasAlgorithmParameters == false)
            {
                return;
            }

            ms_roi_para.WriteByte(region.complex);
            ms_roi_para.WriteByte(region.car_front);
            ms_roi_para.WriteByte(region.licenseplate);
            ms_roi_para.WriteByte(region.wheel);
            ms_roi_para.WriteByte(region.background);

            if (region.hasNameSettings == false)
            {
                return;
            }

            ms_roi_para.WriteStringWithLength(region.name);
        }

        /// <summary>
        /// Reads in order the channel byte, type byte, enabled byte and ROI count. Each ROI follows
        /// as an index, a vertex count, Int32 x/y pairs and a parameter block with a one-byte
        /// length, and the type-specific tail comes last.
        /// </summary>
        protected void ParsingDescriptorData(Dictionary<IVSTypes, CIVSDefinations> definations, BEMemoryStream ms)
        {
            this.channel = ms.ReadByte();
            this.ivsType = (IVSTypes)ms.ReadByte();

            // A type not in the dictionary stops parsing here, leaving isValid false, defination
            // unset and Regions as it was.
            this.isValid = definations.ContainsKey(this.ivsType);
            if (this.isValid == false)
            {
                return;
            }

            defination = definations[this.ivsType];
            // Regions must be rebuilt before the loop, which writes into existing slots by
            // ROI_Index.
            this.InitRegions();
            // The enabled byte is read to advance the stream to the ROI count; the field then ends
            // up true.
            enabled = ms.ReadBoolean();
            enabled = true;

            byte num_of_ROI = (byte)ms.ReadByte();
            // A count above the slot count ends the loop at the first extra region. A mismatched
            // ROI_Index is only logged, and the region is still stored at the index it names.
            for (int region_index = 0; region_index < num_of_ROI; region_index++)
            {
                if (region_index >= this.Regions.Count)
                {
                    System.Console.WriteLine("Warring! type: {0}, region Index = {1}, num_of_ROI = {2}, Regions.Count = {3}", this.ivsType, region_index, num_of_ROI, this.Regions.Count);
                    break;
                }

                // Each parsed ROI gets a fresh region, so slots not named in the data keep their
                // defaults from InitRegions.
                CIVSRegion region = new CIVSRegion();
                byte ROI_Index = (byte)ms.ReadByte();
                if (ROI_Index != region_index)
                {
                    System.Console.WriteLine("Warring! type: {0}, ROI_Index = {1}, region Index = {2}", this.ivsType, ROI_Index, region_index);
                }

                if (ROI_Index >= this.Regions.Count)
                {
                    System.Console.WriteLine("Warring! type: {0}, ROI_Index = {1}, num_of_ROI = {2}, Regions.Count = {3}", this.ivsType, ROI_Index, num_of_ROI, this.Regions.Count);
                    break;
                }
                this.Regions[ROI_Index] = region;

                // Each vertex takes eight bytes, so three vertices use 24 bytes before the
                // parameter length.
                byte num_of_vertices = (byte)ms.ReadByte();
                for (int j = 0; j < num_of_vertices; j++)
                {
                    int x = ms.ReadInt32();
                    int y = ms.ReadInt32();
                    region.Points.Add(new Point(x, y));
                }

                byte len_of_ROI_Parameters = (byte)ms.ReadByte();
                // The block is copied into its own buffer so the type parser cannot read past it
                // into the next ROI.
                if (len_of_ROI_Parameters > 0)
                {
                    byte[] buff = new byte[len_of_ROI_Parameters];
                    ms.Read(buff, 0, buff.Length);

                    using (BEMemoryStream ms_roi_para = new BEMemoryStream(buff))
                    {
                        switch (this.ivsType)
                        {
                            case IVSTypes.DetectionZone:
                                this.ParsingROIParameters_DetectionZone(ms_roi_para, region);
                                break;
                            case IVSTypes.Abandon:
                                this.ParsingROIParameters_Abandon(ms_roi_para, region);
                                break;
                            case IVSTypes.Removal:
                                this.ParsingROIParameters_Removal(ms_roi_para, region);
                                break;
                            case IVSTypes.LPR:
                                this.ParsingROIParameters_LPR(ms_roi_para, region);
                                break;
                            case IVSTypes.Fall:
                                this.ParsingROIParameters_Fall(ms_roi_para, region);
                                break;
                            case IVSTypes.Loitering:
                                this.ParsingROIParameters_Loitering(ms_roi_para, region);
                                break;
                            case IVSTypes.Occupied:
                                this.ParsingROIParameters_Occupied(ms_roi_para, region);
                                break;
                            case IVSTypes.Face:
                                break;
                            case IVSTypes.Tampering:
                                break;
                            default:
                                break;
                        }
                    }
                }
            }

            // Tail fields follow the last ROI; types not listed have none, and Removal reads
            // nothing here.
            switch (this.ivsType)
            {
                case IVSTypes.DetectionZone:
                    this.block_width = ms.ReadInt32();
                    this.block_height = ms.ReadInt32();
                    break;
                case IVSTypes.Removal:
                    break;
                case IVSTypes.Tampering:
                    // Tampering's sensitivity byte is optional; without it the default of 5 stays.
                    if (ms.Position >= ms.Length)
                    {
                        return;
                    }
                    this.cameraTamperingSensitivity = (byte)ms.ReadByte();
                    CheckSensitivity(IVSTypes.Tampering, ref this.cameraTamperingSensitivity);
                    break;
                case IVSTypes.PeopleCounting:
                    // Clamped to 1 to 5: a stored 0 becomes 1 and 8 becomes 5.
                    this.parallel_num = (byte)ms.ReadByte();
                    if (parallel_num < PEOPLECOUNTING_PARALLEL_NUM_MIN)
                    {
                        this.parallel_num = PEOPLECOUNTING_PARALLEL_NUM_MIN;
                    }
                    else if (parallel_num > PEOPLECOUNTING_PARALLEL_NUM_MAX)
                    {
                        this.parallel_num = PEOPLECOUNTING_PARALLEL_NUM_MAX;
                    }
                    break;
                case IVSTypes.Fighting:
                    fightingSensitivity = (byte)ms.ReadByte();
                    fightingAlarmInterval = ms.ReadUInt16();
                    fightingHumanHeight = ms.ReadUInt16();
                    break;
                case IVSTypes.LPR:
                    // The calibration block needs nine bytes, one flag plus four Int16 edges; with
                    // fewer remaining it is skipped entirely and calibrate_rect keeps its value.
                    if (ms.Position + 9 > ms.Length)
                    {
                        return;
                    }
                    this.isCalibrateRectSizeEditable = ms.ReadBoolean();
                    int left_rect = ms.ReadInt16();
                    int top_rect = ms.ReadInt16();
                    int right_rect = ms.ReadInt16();
                    int bottom_rect = ms.ReadInt16();
                    // FromLTRB turns edges into a size, so edges 10, 20, 110, 70 give a 100 by 50
                    // rectangle at (10, 20).
                    this.calibrate_rect = Rectangle.FromLTRB(left_rect, top_rect, right_rect, bottom_rect);
                    break;
            }
        }

        /// <summary>
        /// Produces the layout ParsingDescriptorData reads, so feeding the result back through the
        /// descriptor constructor rebuilds these settings, subject to its clamping.
        /// </summary>
        public byte[] ToDescriptorData()
        {
            using (BEMemoryStream ms = new BEMemoryStream())
            {
                this.WriteDescriptorData(ms);
                return ms.ToArray();
            }
        }

        private void WriteDescriptorData(BEMemoryStream ms)
        {
            // Counts and indices are written as single bytes, so only up to 255 regions or
            // vertices keep their true values. Regions are numbered by their position in the list.
            byte num_of_ROI = (byte)this.Regions.Count;
            ms.WriteByte((byte)this.channel);
            ms.WriteByte((byte)this.ivsType);
            ms.WriteBoolean(this.enabled);
            ms.WriteByte(num_of_ROI);

            for (int region_index = 0; region_index < this.Regions.Count; region_index++)
            {
                CIVSRegion region = this.Regions[region_index];
                ms.WriteByte((byte)region_index);

                byte num_of_vertices = (byte)region.Points.Count;
                ms.WriteByte(num_of_vertices);
                for (int j = 0; j < region.Points.Count; j++)
                {
                    ms.WriteInt32(region.Points[j].X);
                    ms.WriteInt32(region.Points[j].Y);
                }

                // The block length is one byte, so a block must stay within 255 bytes for the
                // reader to find the next ROI.
                byte[] roi_para_bin = this.GetROIParameters(region);

                byte len_of_ROI_Parameters = (byte)roi_para_bin.Length;
                ms.WriteByte(len_of_ROI_Parameters);
                ms.Write(roi_para_bin, 0, roi_para_bin.Length);
            }

            switch (this.ivsType)
            {
                case IVSTypes.DetectionZone:
                    ms.WriteInt32(this.block_width);
                    ms.WriteInt32(this.block_height);
                    break;
                // Written every time, while the parser also accepts a descriptor that ends before
                // this byte.
                case IVSTypes.Tampering:
                    ms.WriteByte(this.cameraTamperingSensitivity);
                    break;
                case IVSTypes.PeopleCounting:
                    ms.WriteByte(parallel_num);
                    break;
                case IVSTypes.Fighting:
                    ms.WriteByte(this.fightingSensitivity);
                    ms.WriteUInt16(this.fightingAlarmInterval);
                    ms.WriteUInt16(this.fightingHumanHeight);
                    break;
                case IVSTypes.LPR:
                    // Edges are cast to short to match the Int16 reads, so coordinates outside the
                    // Int16 range do not come back unchanged.
                    ms.WriteBoolean(this.isCalibrateRectSizeEditable);
                    ms.WriteInt16((short)this.calibrate_rect.Left);
                    ms.WriteInt16((short)this.calibrate_rect.Top);
                    ms.WriteInt16((short)this.calibrate_rect.Right);
                    ms.WriteInt16((short)this.calibrate_rect.Bottom);
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Does nothing once Regions holds max_ROI_Count slots. New regions start enabled, with a
        /// type default sensitivity for Removal (3) and Occupied (70).
        /// </summary>
        private void AddEmptyROI()
        {
            if (this.Regions.Count >= this.defination.max_ROI_Count)
            {
                return;
            }

            CIVSRegion region = new CIVSRegion();
            switch (this.ivsType)
            {
                case IVSTypes.Removal:
                    region.sensitivity = REMOVAL_SENSITIVITY_DEF;
                    break;
                case IVSTypes.Occupied:
                    region.sensitivity = OCCUPIED_THRESHOLD_DEF;
                    break;
                default:
                    break;
            }
            region.enabled = true;
            this.Regions.Add(region);
        }

        /// <summary>
        /// Clamps a sensitivity to the range of the given type; types without a case, such as Face,
        /// are left unchanged.
        /// </summary>
        private static void CheckSensitivity(IVSTypes type, ref byte sensitivity)
        {
            switch (type)
            {
                case IVSTypes.Removal:
                    CheckAndSetValue(ref sensitivity, REMOVAL_SENSITIVITY_MIN, REMOVAL_SENSITIVITY_MAX);
                    break;
                case IVSTypes.Tampering:
                    CheckAndSetValue(ref sensitivity, TAMPERING_SENSITIVITY_MIN, TAMPERING_SENSITIVITY_MAX);
                    break;
                case IVSTypes.Fall:
                    CheckAndSetValue(ref sensitivity, FALL_SENSITIVITY_MIN, FALL_SENSITIVITY_MAX);
                    break;
                case IVSTypes.Loitering:
                    CheckAndSetValue(ref sensitivity, LOITERING_SENSITIVITY_MIN, LOITERING_SENSITIVITY_MAX);
                    break;
                case IVSTypes.Occupied:
                    CheckAndSetValue(ref sensitivity, OCCUPIED_THRESHOLD_MIN, OCCUPIED_THRESHOLD_MAX);
                    break;
                case IVSTypes.Face:
                    break;
            }
        }

        /// <summary>
        /// Raises the value to min, then lowers it to max: with 3 and 10, a value of 1 gives 3 and
        /// 20 gives 10.
        /// </summary>
        private static void CheckAndSetValue(ref byte value, byte min, byte max)
        {
            value = Math.Max(value, min);
            value = Math.Min(value, max);
        }

        /// <summary>
        /// Deep-copies by serializing, then parsing again with a one-entry dictionary for the
        /// current type, so the copy has fresh regions and isValid true. Fields outside the
        /// descriptor come back as the parser leaves them: enabled is true and clamped values are
        /// clamped.
        /// </summary>
        public object Clone()
        {
            Dictionary<IVSTypes, CIVSDefinations> definitions = new Dictionary<IVSTypes, CIVSDefinations>();
            definitions.Add(ivsType, this.defination);
            var all_data = this.ToDescriptorData();
            return new CIVSSettings(definitions, all_data, 0, all_data.Length);
        }
    }
}
