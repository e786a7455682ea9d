/*
 * Tracks whether a set number of milliseconds has passed since the last recorded local time, and
 * callers refresh that time with UpdateTime.
 */
using System;

namespace libTools
{
    public class CTimedOutInfo
    {
        public DateTime lastTime { get; private set; }
        public int timedOut_ms { get; set; }

        public void UpdateTime()
        {
            lastTime = DateTime.Now;
        }

        public bool IsTimedOut
        {
            get
            {
                // Zero turns the timeout off, so it never expires.
                if (timedOut_ms == 0)
                {
                    return false;
                }

                // If the clock has moved backwards, the reference time is reset to now and the
                // wait starts over.
                if (DateTime.Now < lastTime)
                {
                    //当前时间小于上次时间，那么校正时间
                    UpdateTime();
                    return false;
                }

                // Until UpdateTime is first called, lastTime is DateTime.MinValue, so any nonzero
                // timeout already counts as expired.
                return DateTime.Now.Subtract(lastTime).TotalMilliseconds > timedOut_ms;
            }
        }

        public CTimedOutInfo(int TimedOut_ms)
        {
            this.timedOut_ms = TimedOut_ms;
        }

    }
}
