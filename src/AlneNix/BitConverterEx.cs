using System;
using libTools;

namespace AlneNix
{
    public class BitConverterEx
    {
        /// <summary>
        /// Seconds since 1970-01-01 to a date and time in the same zone.
        /// </summary>
        public static DateTime FromTime_T(uint time_t)
        {
            return Constants.BaseTime.AddSeconds(time_t);
        }

        public static uint ToTime_T(DateTime dt)
        {
            return (uint)(dt - Constants.BaseTime).TotalSeconds;
        }
    }
}
