using System.Threading;

namespace AlneNix
{
    public class CStatistics
    {
        private static long _HDDWriteFlow;

        /// <summary>
        /// Counts the bytes written to the recording drives.
        /// </summary>
        public static void HDDWriteFlowIncrease(int bytes)
        {
            Interlocked.Add(ref _HDDWriteFlow, bytes);
        }
    }
}
