using System.Collections.Generic;
using System.Linq;
using System.Drawing;
using libIVSDataStruct;
using Xunit;

namespace CsTests
{
    public class IVSDataStructTests
    {
        static Dictionary<IVSTypes, CIVSDefinations> Definitions(IVSTypes type)
        {
            // count 1: type, vendor, max regions 2, polygon, max points 4
            return CIVSDefinations.ParsingDefinations(new byte[] { 0xAA, 1, (byte)type, 0, 2, 1, 4 }, 1);
        }

        [Fact]
        public void LprSettingsBlockWritesBigEndianAndParsesBack()
        {
            Dictionary<IVSTypes, CIVSDefinations> defs = Definitions(IVSTypes.LPR);
            Assert.Equal(2, defs[IVSTypes.LPR].max_ROI_Count);
            CIVSSettings settings = new CIVSSettings(IVSTypes.LPR, defs[IVSTypes.LPR]);
            settings.channel = 3;
            settings.Regions[0].Points.Add(new Point(1, 258));
            settings.Regions[0].hasNameSettings = true;
            settings.Regions[0].name = "Gate";
            settings.calibrate_rect = Rectangle.FromLTRB(10, 20, 300, 400);
            byte[] data = settings.ToDescriptorData();
            // channel, type, enabled, 2 regions, region 0 with 1 vertex (1, 258) as Int32s
            Assert.Equal(new byte[] { 3, (byte)IVSTypes.LPR, 1, 2, 0, 1, 0, 0, 0, 1, 0, 0, 1, 2 }, data.Take(14));

            CIVSSettings back = new CIVSSettings(defs, data, 0, data.Length);
            Assert.True(back.isValid);
            Assert.Equal(3, back.channel);
            Assert.Equal(new[] { new Point(1, 258) }, back.Regions[0].Points);
            Assert.Equal("Gate", back.Regions[0].name);
            Assert.Empty(back.Regions[1].Points);
            Assert.Equal(Rectangle.FromLTRB(10, 20, 300, 400), back.calibrate_rect);
        }

        [Fact]
        public void OccupiedFilterIsWrittenBackWithoutTheAlgorithmBlock()
        {
            Dictionary<IVSTypes, CIVSDefinations> defs = Definitions(IVSTypes.Occupied);
            CIVSSettings settings = new CIVSSettings(IVSTypes.Occupied, defs[IVSTypes.Occupied]);
            settings.Regions[0].filter = 3;
            byte[] data = settings.ToDescriptorData();
            CIVSSettings back = new CIVSSettings(defs, data, 0, data.Length);
            Assert.Equal(3, back.Regions[0].filter);
            Assert.False(back.Regions[0].hasAlgorithmParameters);
        }

        [Fact]
        public void FightingSettingsReadSixteenBitFields()
        {
            byte[] data = { 0, (byte)IVSTypes.Fighting, 1, 0, 7, 0x01, 0x2C, 0x00, 0x50 };
            CIVSSettings s = new CIVSSettings(Definitions(IVSTypes.Fighting), data, 0, data.Length);
            Assert.Equal(7, s.fightingSensitivity);
            Assert.Equal(300, s.fightingAlarmInterval);
            Assert.Equal(80, s.fightingHumanHeight);
        }

        [Fact]
        public void ParsesLprAlarmWithImageAndPlate()
        {
            byte[] data = { 0xEE, 2, (byte)IVSTypes.LPR, 1, 1, 0, 0, 0, 5, 0, 0, 0, 6,
                            0, 0, 0, 2, 0xFF, 0xD8,
                            6, 4, (byte)'A', 0, (byte)'B', 0, 1 };
            CIVSAlarm alarm = new CIVSAlarm(data, 1);
            Assert.Equal(2, alarm.channel);
            Assert.Equal(1, alarm.ROI_index);
            Assert.Equal(new[] { new Point(5, 6) }, alarm.Points);
            Assert.Equal(new byte[] { 0xFF, 0xD8 }, alarm.image);
            Assert.Equal("AB", alarm.LPRInfo.LPR_String);
            Assert.True(alarm.LPRInfo.isWhiteList);
            Assert.True(alarm.isAlarm);
        }

        static CIVSAlarm ZoneAlarm(byte roi, bool on)
        {
            return new CIVSAlarm(new byte[] { 0, (byte)IVSTypes.DetectionZone, roi, 0, 0, 0, 0, 0, 1, (byte)(on ? 1 : 0) }, 0);
        }

        [Fact]
        public void AlarmStatusTriggersOnceAndStopsWhenAllRegionsClear()
        {
            CIVSAlarmStatus status = new CIVSAlarmStatus(IVSTypes.DetectionZone);
            Assert.Equal(AlarmCheckingResults.AlarmTrigger, status.Update(ZoneAlarm(0, true)));
            Assert.Equal(AlarmCheckingResults.Normal, status.Update(ZoneAlarm(1, true)));
            Assert.Equal(2, status.GetROIAlarmStatus().Count);
            Assert.Equal(AlarmCheckingResults.Normal, status.Update(ZoneAlarm(0, false)));
            Assert.Equal(AlarmCheckingResults.AlarmStop, status.Update(ZoneAlarm(1, false)));
            Assert.False(status.isAlarm);
        }

        [Fact]
        public void TamperingAlarmHasNoRegionPoints()
        {
            CIVSAlarmStatus status = new CIVSAlarmStatus(IVSTypes.Tampering);
            Assert.Equal(AlarmCheckingResults.AlarmTrigger, status.Update(new CIVSAlarm(new byte[] { 0, (byte)IVSTypes.Tampering, 1 }, 0)));
            Assert.Null(status.GetAlarmPoints());
        }

        [Fact]
        public void RegionCloneIsADeepCopy()
        {
            CIVSRegion region = new CIVSRegion();
            region.Points.Add(new Point(3, 4));
            region.name = "Door";
            region.sensitivity = 4;
            CIVSRegion copy = (CIVSRegion)region.Clone();
            region.Points.Add(new Point(5, 6));
            Assert.Equal(new[] { new Point(3, 4) }, copy.Points);
            Assert.Equal("Door", copy.name);
            Assert.Equal(4, copy.sensitivity);
        }

        [Fact]
        public void ParsesMotionEnhancedFaceAlarm()
        {
            byte[] data = { 1, (byte)IVSTypes.Face, 1, 0, 0, 10, 0, 20, 1, 44, 0, 200,
                            1, 0, 10, 0, 20, 0, 30, 0, 40, 0, 0, 0, 2, 7, 8, 1, 1 };
            CMotionEnhancedAlarm alarm = new CMotionEnhancedAlarm(data, 0);
            Assert.True(alarm.isAlarm);
            Assert.Equal(Rectangle.FromLTRB(10, 20, 300, 200), alarm.ROI_rect);
            CObjectRectInfo obj = Assert.Single(alarm.objectRectInfo);
            Assert.Equal(Rectangle.FromLTRB(10, 20, 30, 40), obj.objectRect);
            Assert.Equal(new byte[] { 7, 8 }, obj.objectImage);
            Assert.True(obj.isMask);
        }

        [Fact]
        public void ChannelDescriptorsReadBack()
        {
            CMotionEnhancedSettings face = new CMotionEnhancedSettings(IVSTypes.Face);
            face.channel = 2;
            face.DetectMode = CMotionEnhancedSettings.FaceDetectModes.Multi;
            face.snapJPGEnabled = true;
            CMotionEnhancedSettings faceBack = new CMotionEnhancedSettings(face.ToDescriptorData(), 0);
            Assert.Equal(CMotionEnhancedSettings.FaceDetectModes.Multi, faceBack.DetectMode);
            Assert.True(faceBack.snapJPGEnabled);
            Assert.False(faceBack.maskEnabled);

            CIVSCurrentDetections detections = new CIVSCurrentDetections(new byte[] { 4, 3, (byte)IVSTypes.Tampering, (byte)IVSTypes.LPR, (byte)IVSTypes.LPR }, 0);
            Assert.True(detections.cameraTamperingEnabled);
            Assert.Equal(IVSTypes.LPR, Assert.Single(detections.currentDetections));
            Assert.Equal(new byte[] { 4, 2, (byte)IVSTypes.LPR, (byte)IVSTypes.Tampering }, detections.ToDescriptorData());

            CCurrentValue value = new CCurrentValue(new byte[] { 9, 1, (byte)IVSTypes.Occupied, 2, 50, 60 }, 1, 5);
            Assert.Equal(IVSTypes.Occupied, value.ivsType);
            Assert.Equal(new byte[] { 50, 60 }, value.current_value);
            Assert.Equal(new byte[] { 1, (byte)IVSTypes.Occupied }, CCurrentValue.CreateGetCommand(1, IVSTypes.Occupied));
        }
    }
}
