// Example: the calling program's part around frmIVSSetup. It makes the camera's definitions and
// removal settings from bytes as a device sends them, shows the dialog and prints the settings
// that Apply (or OK) hands back, written with CIVSSettings and read again.
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using libDeviceSetupUI;
using libIVSDataStruct;
using libTools;

static class Program
{
    static Dictionary<IVSTypes, CIVSDefinations> defs;

    [STAThread]
    static void Main()
    {
        // Definitions: count, then type, vendor, max regions, polygon flag, max points.
        defs = CIVSDefinations.ParsingDefinations(new byte[] {
            3, (byte)IVSTypes.Removal, 0, 4, 0, 4, (byte)IVSTypes.Occupied, 0, 4, 1, 6, (byte)IVSTypes.Tampering, 0, 0, 0, 0 }, 0);

        // Removal settings: channel, type, enabled, region count, then per region its index,
        // corners (320x240 frame) and parameters (sensitivity, enabled).
        BEMemoryStream ms = new BEMemoryStream();
        ms.WriteBytes(0, (byte)IVSTypes.Removal, 1, 1);
        ms.WriteBytes(0, 4);
        ms.WriteInt32(40, 40, 120, 40, 120, 100, 40, 100);
        ms.WriteBytes(2, 3, 1);
        byte[] data = ms.ToArray();

        frmIVSSetup form = new frmIVSSetup(defs);
        form.CloneIVSSettings(IVSTypes.Removal, new CIVSSettings(defs, data, 0, data.Length));
        // Current detections: channel, count, types.
        form.CloneCurrentDetections(new CIVSCurrentDetections(new byte[] { 0, 1, (byte)IVSTypes.Removal }, 0));
        form.ApplySettings += delegate(object sender, EventArgs e) { Print(form); };
        if (form.ShowDialog() == DialogResult.OK)
        {
            Print(form);
        }
    }

    static void Print(frmIVSSetup form)
    {
        foreach (IVSTypes type in defs.Keys)
        {
            if (!form.SettingsChanged(type))
            {
                continue;
            }
            byte[] data = form.IVSSettings(type).ToDescriptorData();
            CIVSSettings read = new CIVSSettings(defs, data, 0, data.Length);
            Console.WriteLine("{0}: {1}", type, BitConverter.ToString(data));
            for (int i = 0; i < read.Regions.Count; i++)
            {
                CIVSRegion r = read.Regions[i];
                Console.WriteLine("  region {0}: enabled {1}, sensitivity {2}, points {3}",
                    i + 1, r.enabled, r.sensitivity, string.Join(" ", r.Points));
            }
        }
        if (form.CurDetectionsChanged)
        {
            Console.WriteLine("current detections: {0}", BitConverter.ToString(form.CurrentDetections.ToDescriptorData()));
        }
    }
}
