using System;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using libDeviceSetupUI;
using libIVSDataStruct;
using libPolygon;
using libTools;
using Xunit;

namespace CsTests
{
    // The IVS setup dialog (libDeviceSetupUI) driven as a host and a user would.
    public class IVSSetupTests
    {
        // One definition entry: type, vendor, max regions, polygon flag, max points.
        static Dictionary<IVSTypes, CIVSDefinations> Defs(IVSTypes type, byte roiMax, byte polygon)
        {
            return CIVSDefinations.ParsingDefinations(new byte[] { 1, (byte)type, 0, roiMax, polygon, 6 }, 0);
        }

        // Shows the dialog modelessly with the type as current detection and, if given, its settings bytes.
        static frmIVSSetup Open(Dictionary<IVSTypes, CIVSDefinations> defs, IVSTypes type, byte[] data)
        {
            frmIVSSetup form = new frmIVSSetup(defs);
            if (data != null)
            {
                form.CloneIVSSettings(type, new CIVSSettings(defs, data, 0, data.Length));
            }
            form.CloneCurrentDetections(new CIVSCurrentDetections(new byte[] { 0, 1, (byte)type }, 0));
            form.Show();
            return form;
        }

        static T Get<T>(frmIVSSetup form, string name)
        {
            return (T)typeof(frmIVSSetup).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
        }

        static void Raise(Control c, string method, EventArgs e)
        {
            c.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] { e });
        }

        [Fact]
        public void ApplyHandsBackTheDrawnRegionAndSensitivity()
        {
            var defs = Defs(IVSTypes.Removal, 4, 0);
            BEMemoryStream ms = new BEMemoryStream();
            ms.WriteBytes(0, (byte)IVSTypes.Removal, 1, 1, 0, 4);
            ms.WriteInt32(40, 40, 120, 40, 120, 100, 40, 100);
            ms.WriteBytes(2, 3, 1);
            byte[] applied = null;
            using (frmIVSSetup form = Open(defs, IVSTypes.Removal, ms.ToArray()))
            {
                form.ApplySettings += delegate { applied = form.IVSSettings(IVSTypes.Removal).ToDescriptorData(); };
                Get<ListBox>(form, "lstROI").SelectedIndex = 1;
                Raise(form.PicView, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 240, 180, 0));
                Raise(form.PicView, "OnMouseMove", new MouseEventArgs(MouseButtons.Left, 0, 330, 270, 0));
                Raise(form.PicView, "OnMouseUp", new MouseEventArgs(MouseButtons.Left, 1, 330, 270, 0));
                Raise(Get<HScrollBar>(form, "hsbRemovalSensitivity"), "OnScroll", new ScrollEventArgs(ScrollEventType.SmallIncrement, 3, 5));
                Get<Button>(form, "btnApply").PerformClick();
            }
            CIVSSettings read = new CIVSSettings(defs, applied, 0, applied.Length);
            Assert.Equal(new[] { new Point(160, 120), new Point(220, 120), new Point(220, 180), new Point(160, 180) }, read.Regions[1].Points);
            Assert.Equal(5, read.Regions[1].sensitivity);
            Assert.Equal(new Point(120, 100), read.Regions[0].Points[2]);
        }

        [Fact]
        public void ListModeSetRectEmptyRemovesAndReturnsNull()
        {
            using (Panel panel = new Panel())
            {
                panel.Size = new Size(320, 240);
                CRectMgr mgr = new CRectMgr(panel, true, 4, false, CRectMgr.Modes.List);
                mgr.Add(new Rectangle(0, 0, 40, 40));
                mgr.Add(new Rectangle(50, 0, 40, 40));
                Assert.Null(mgr.SetRect(0, Rectangle.Empty));
                Assert.Equal(1, mgr.Count);
                Assert.Null(mgr.SetRect(0, Rectangle.Empty));
                Assert.Equal(0, mgr.Count);
            }
        }

        [Fact]
        public void FightingAlarmIntervalKeepsValuesAbove255()
        {
            using (frmIVSSetup form = Open(Defs(IVSTypes.Fighting, 0, 0), IVSTypes.Fighting, null))
            {
                Get<NumericUpDown>(form, "nudAlarmInterval").Value = 300;
                Assert.Equal(300, form.IVSSettings(IVSTypes.Fighting).fightingAlarmInterval);
            }
        }

        [Fact]
        public void AlgorithmSliderEditsRegionWithParametersButNoName()
        {
            // One region, no vertices, parameters: threshold, enabled, filter, five algorithm bytes.
            byte[] data = { 0, (byte)IVSTypes.Occupied, 1, 1, 0, 0, 8, 70, 1, 0, 100, 100, 100, 100, 100 };
            using (frmIVSSetup form = Open(Defs(IVSTypes.Occupied, 1, 1), IVSTypes.Occupied, data))
            {
                Raise(Get<HScrollBar>(form, "hsbOccupiedComplex"), "OnScroll", new ScrollEventArgs(ScrollEventType.SmallDecrement, 100, 40));
                Assert.Equal(40, form.IVSSettings(IVSTypes.Occupied).Regions[0].complex);
                Assert.True(form.SettingsChanged(IVSTypes.Occupied));
            }
        }

        [Fact]
        public void MotionAlarmStopsOnlyOnce()
        {
            CMotionEnhancedAlarmStatus status = new CMotionEnhancedAlarmStatus(IVSTypes.Motion);
            CMotionEnhancedAlarm clear = new CMotionEnhancedAlarm(new byte[] { 0, (byte)IVSTypes.Motion, 0 }, 0);
            Assert.Equal(AlarmCheckingResults.Normal, status.Update(clear));
            Assert.Equal(AlarmCheckingResults.AlarmTrigger, status.Update(new CMotionEnhancedAlarm(new byte[] { 0, (byte)IVSTypes.Motion, 1, 0, 0, 0, 0, 0, 0, 10, 0, 10, 0 }, 0)));
            Assert.Equal(AlarmCheckingResults.AlarmStop, status.Update(clear));
            Assert.Equal(AlarmCheckingResults.Normal, status.Update(clear));
        }
    }
}
