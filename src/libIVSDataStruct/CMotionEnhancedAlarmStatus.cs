/*
 * Tracks motion-enhanced alarm state per region as each CMotionEnhancedAlarm is fed into Update,
 * which keeps a region entry while that region is in alarm and drops it once the region clears.
 * The state is shared with the base class: the ROI_AlarmStatus dictionary, keyed by region index,
 * plus _isAlarm and _AlarmTime. Update and both getters lock the dictionary while reading or
 * changing it. Update reports AlarmTrigger on the first region alarm and AlarmStop when the last
 * region clears, and Normal otherwise. The getters then gather object rectangles or object entries
 * from the regions still held.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
namespace libIVSDataStruct
{
    public class CMotionEnhancedAlarmStatus : CAlarmStatus<CMotionEnhancedAlarm, Rectangle>
    {
        public CMotionEnhancedAlarmStatus(IVSTypes IVS_Type) : base(IVS_Type) { }

        /// <summary>
        /// Unlike CIVSAlarmStatus, a region entering alarm while another is active gives no
        /// per-region result.
        /// </summary>
        public override AlarmCheckingResults Update(CMotionEnhancedAlarm alarm)
        {
            CROIAlarmStatus roi_status;

            lock (ROI_AlarmStatus)
            {
                if(alarm.isAlarm)
                {
                    if (!ROI_AlarmStatus.ContainsKey(alarm.ROI_index))
                    {
                        ROI_AlarmStatus.Add(alarm.ROI_index, new CROIAlarmStatus(alarm.ROI_index));
                    }

                    roi_status = ROI_AlarmStatus[alarm.ROI_index];
                    // Each alarm message overwrites the region's time, rectangle and object list
                    // rather than merging them, so the entry reflects only the latest message.
                    roi_status.lastRecvTime = DateTime.Now;
                    roi_status.ROI_Info = alarm.ROI_rect;
                    roi_status.ext_info = alarm.objectRectInfo;

                    // Only the first region alarm of an episode reports AlarmTrigger and sets
                    // AlarmTime.
                    if (_isAlarm) return AlarmCheckingResults.Normal;

                    _isAlarm = true;
                    _AlarmTime = roi_status.lastRecvTime;
                    return AlarmCheckingResults.AlarmTrigger;
                }

                // A clear for a region that is not held still falls through to the checks below.
                // For example, with regions 1 and 2 in alarm, a clear for 1 leaves a count of 1
                // and gives Normal; a clear for 2 then gives AlarmStop.
                if(ROI_AlarmStatus.ContainsKey(alarm.ROI_index))
                {
                    ROI_AlarmStatus.Remove(alarm.ROI_index);
                }

                // The alarm stops once, after every region has cleared.
                if (ROI_AlarmStatus.Count > 0) return AlarmCheckingResults.Normal;
                if (!_isAlarm) return AlarmCheckingResults.Normal;

                _isAlarm = false;
                return AlarmCheckingResults.AlarmStop;
            }
        }

        public List<Rectangle> GetAlarmObjectRectangles()
        {
            // Reads the _isAlarm field directly, before taking the lock.
            if (!_isAlarm) return null;
            List<Rectangle> rectAry = new List<Rectangle>();
            lock(ROI_AlarmStatus)
            {
                foreach(CROIAlarmStatus roiStatus in ROI_AlarmStatus.Values)
                {
                    // Assumes every region stored a non-null List<CObjectRectInfo>; any other
                    // value throws here.
                    List<CObjectRectInfo> objAry = (List<CObjectRectInfo>)roiStatus.ext_info;
                    foreach (CObjectRectInfo objInfo in objAry)
                    {
                        rectAry.Add(objInfo.objectRect);
                    }
                }
            }
            // Null rather than empty, matching the other getters.
            return rectAry.Count > 0 ? rectAry : null;
        }

        public List<CObjectRectInfo> GetAlarmObjectInfomations()
        {
            if (!_isAlarm) return null;
            List<CObjectRectInfo> objInfos = new List<CObjectRectInfo>();
            lock (ROI_AlarmStatus)
            {
                foreach (CROIAlarmStatus roiStatus in ROI_AlarmStatus.Values)
                {
                    List<CObjectRectInfo> objAry = (List<CObjectRectInfo>)roiStatus.ext_info;
                    foreach (CObjectRectInfo objInfo in objAry)
                    {
                        objInfos.Add(objInfo);
                    }
                }
            }

            // Also null while in alarm if no held region carries any objects.
            return objInfos.Count > 0 ? objInfos : null;
        }
    }
}
