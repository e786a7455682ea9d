/*
 * Represents a time-of-day span stored as whole start and end seconds. XML serialization writes
 * only the two public int fields, and the TimeSpan views are computed properties marked XmlIgnore.
 * Every constructor ends in the TimeSpan overload, which drops fractional seconds. Range checks,
 * merging and the adjacency test all work on these second counts, and Equals compares them by
 * value.
 */
using System;
using System.Xml.Serialization;

namespace libTools
{
    [Serializable]
    public class SerializableTimeRange
    {
        public SerializableTimeRange(int start_h, int start_m, int start_s, int end_h, int end_m, int end_s)
            :this( new TimeSpan(start_h,start_m,start_s),new TimeSpan(end_h,end_m,end_s))
        {
 
        }

        public SerializableTimeRange(int startSeconds, int endSeconds)
            :this(TimeSpan.FromSeconds(startSeconds),TimeSpan.FromSeconds(endSeconds))
        {
        }

        public SerializableTimeRange(TimeSpan start, TimeSpan end)
        {
            // The int cast truncates, so 90.9 seconds is stored as 90.
            StartSecond = (int)start.TotalSeconds;
            EndSecond = (int)end.TotalSeconds;
        }

        /// <summary>
        /// XmlSerializer needs this public parameterless constructor to create instances, and the
        /// result is the 0 to 0 range.
        /// </summary>
        public SerializableTimeRange()
            :this(0,0)
        {
        }

        [XmlIgnore]
        public TimeSpan StartTime
        {
            get { return TimeSpan.FromSeconds(StartSecond); }
        }

        [XmlIgnore]
        public TimeSpan EndTime
        {
            get { return TimeSpan.FromSeconds(EndSecond); }
        }

        [XmlIgnore]
        public TimeSpan Delta
        {
            get { return EndTime.Subtract(StartTime); }
        }

        [XmlIgnore]
        public int TotalSeconds
        {
            get { return (int)Delta.TotalSeconds; }
        }

        public int StartSecond;
        public int EndSecond;

        public bool IsInTimeRange(DateTime time)
        {
            return IsInTimeRange(this,time);
        }

        public bool IsInTimeRange(int hours, int minutes, int seconds)
        {
            return IsInTimeRange(this, hours, minutes, seconds);
        }

        public bool IsEmpty
        {
            // Through the value comparison in Equals, any range with both fields at zero counts as
            // empty.
            get { return Equals(Empty); }
        }

        public static bool IsContinuous(SerializableTimeRange range1, SerializableTimeRange range2)
        {
            // Two ranges count as continuous when their merged span is at most one second longer
            // than their combined lengths. For 0-10 and 11-20, the merged 20 is at most 10+9+1=20,
            // so the result is true. For 0-10 and 13-20, 20 exceeds 10+7+1=18, so the result is
            // false. Overlapping ranges also pass.
            return Combine(range1, range2).TotalSeconds <= range1.TotalSeconds + range2.TotalSeconds + 1;
        }

        public static SerializableTimeRange Combine(SerializableTimeRange range1, SerializableTimeRange range2)
        {
            // Uses the earliest start and the latest end, so the result also covers any gap
            // between the two ranges.
            return new SerializableTimeRange(
                Math.Min(range1.StartSecond, range2.StartSecond),
                Math.Max(range1.EndSecond, range2.EndSecond)
                );
        }

        public static bool IsInTimeRange(SerializableTimeRange range,DateTime time)
        {
            // Only the hour, minute and second of the DateTime are used, and the date and
            // milliseconds are ignored.
            return IsInTimeRange(range,time.Hour,time.Minute,time.Second);
        }


        public static bool IsInTimeRange(SerializableTimeRange range, int hours, int minutes, int seconds)
        {
            TimeSpan thisTime = new TimeSpan(hours, minutes, seconds);
            // Both bounds are inclusive, and a range whose start is after its end, such as 22:00
            // to 02:00, matches no time at all.
            if (range.StartSecond > thisTime.TotalSeconds)
            {
                return false;
            }

            if (range.EndSecond < thisTime.TotalSeconds)
            {
                return false;
            }

            return true;
        }
        
        [XmlIgnore]
        public static SerializableTimeRange Empty
        {
            get
            {
                return new SerializableTimeRange(0, 0);
            }
        }


        public override int GetHashCode()
        {
            return base.GetHashCode();
        }

        public override bool Equals(object obj)
        {
            var objRange = obj as SerializableTimeRange;
            // base.Equals here is object reference equality, so the same instance returns true
            // before any fields are compared.
            if (base.Equals(obj))
            {
                return true;
            }
            else if (objRange == null)
            {
                return false;
            }
            else if(StartSecond != objRange.StartSecond)
            {
                return false;
            }
            else if (EndSecond != objRange.EndSecond)
            {
                return false;
            }

            return true;
        }
    }



}
