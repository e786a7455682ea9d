using System.Diagnostics;

namespace AlneNix
{
    public class CAdvanceTimer
    {
        /// <summary>
        /// Ticks per second of the high-resolution counter.
        /// </summary>
        public static bool QueryPerformanceFrequency(ref long frequency)
        {
            frequency = Stopwatch.Frequency;
            return Stopwatch.IsHighResolution;
        }
    }
}
