/*
 * Wraps Windows time calls and converts between DateTime and a seconds count measured from
 * Constants.BaseTime. Time zone changes go through kernel32 or the tzutil tool, and clock changes
 * go through SetLocalTime. The conversions are plain arithmetic with no system calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Security.Principal;
using System.Diagnostics;
using System.Globalization;
using System.ComponentModel;
using libTools;

namespace AlneNix
{
 
    public class CNVRTime
    {
        [DllImport("kernel32.dll")]
        private static extern int GetTimeZoneInformation(out TimeZoneInformation lpTimeZoneInformation);

        [DllImport("kernel32.dll", CharSet = CharSet.Auto)]
        private static extern bool SetTimeZoneInformation(ref TimeZoneInformation lpTimeZoneInformation);

        [DllImport("kernel32.dll", EntryPoint = "SetLocalTime", SetLastError = true)]
        private static extern int SetLocalTime(ref SystemTime lpSystemTime);

        public static void SetTimeZone(TimeZoneInformation tzi)
        {
            // In a 64-bit process (IntPtr.Size 8), the zone is set by running tzutil /s with the
            // standard name and waiting for it to exit. Quotes are stripped from the name so it
            // stays one quoted argument. Otherwise the structure goes straight to
            // SetTimeZoneInformation.
            if(IntPtr.Size==8)
            {
                ProcessStartInfo psi = new ProcessStartInfo("tzutil");
                psi.WindowStyle = ProcessWindowStyle.Hidden;
                psi.Arguments = "/s \"" + (tzi.standardName ?? "").Replace("\"", "") + "\"";
                Process proc = Process.Start(psi);
                proc.WaitForExit();
            }
            else
            {
                SetTimeZoneInformation(ref tzi);
            }
            // Drops cached culture and time zone data so later local-time conversions see the new
            // zone.
            CultureInfo.CurrentCulture.ClearCachedData();
 
        }

        public static TimeZoneInformation GetTimeZone()
        {
            TimeZoneInformation tzi;
            // The return code is discarded; only the filled structure is returned.
            GetTimeZoneInformation(out tzi);

            return tzi;
        }
        public static void SetSystemTime(DateTime dt)
        {
            SystemTime st = new SystemTime();
            st.year = (short)dt.Year;
            st.month = (short)dt.Month;
            st.day = (short)dt.Day;
            st.hour = (short)dt.Hour;
            st.minute = (short)dt.Minute;
            st.second = (short)dt.Second;
            st.milliseconds = (short)dt.Millisecond;

            // SetLocalTime treats the fields as local time. A zero return becomes a Win32Exception
            // carrying the last error, which SetLastError = true makes available.
            if (SetLocalTime(ref st) == 0)
            {
                throw new Win32Exception(Marshal.GetLastWin32Error());
            }
        }

        public static double DateTimeToTimeStamp(DateTime dt)
        {
            // Fractional seconds since Constants.BaseTime, negative for earlier times.
            return (dt - Constants.BaseTime).TotalSeconds;
        }

        public static DateTime TimeStampToDateTime(double dTimeStamp)
        {
            double t = dTimeStamp;

            // The divisions are floating point, so days carries the whole value and the hour and
            // second remainders come out zero or near it. For example, 90061 gives days of about
            // 1.0424, which is 1 day 1 h 1 min 1 s after BaseTime.
            double days = t / 86400;
            t = t - days * 86400d;
            double hours = t / 3600d;
            t = t - hours * 3600d;
            return Constants.BaseTime.AddDays(days).AddHours(hours).AddSeconds(t);
        }

        public static string TimeStampToFormat(double dTimeStamp, string format)
        {
            double t = dTimeStamp;

            double days = t / 86400;
            t = t - days * 86400d; 
            double hours = t / 3600d;
            t = t - hours * 3600d;

            // Same conversion as TimeStampToDateTime, then ToLocalTime before formatting with the
            // given pattern.
            return (Constants.BaseTime.AddDays(days).AddHours(hours).AddSeconds(t)).ToLocalTime().ToString(format);
        }

        public static string TimeStampToFormat(int dTimeStamp, string format)
        {
            // Widens the int to double and uses the double overload.
            return TimeStampToFormat((double)dTimeStamp, format);
        }
    }
}
