/*
 * Tracks IVS alarms per region and turns them into trigger and stop events. Update adds a region
 * on its first alarm and removes it when that region clears. The overall state triggers only on
 * the change from no alarm to alarm, and stops only when the last region clears. The getters take
 * a snapshot under the same lock and return null while there is no alarm.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
namespace libIVSDataStruct
{
    public class CIVSAlarmStatus : CAlarmStatus<CIVSAlarm, List<Point>>
    {
        public CIVSAlarmStatus(IVSTypes IVS_Type) : base(IVS_Type) { }

        public override bool isAlarm { get { return base.isAlarm; } }
        public override AlarmCheckingResults Update(CIVSAlarm alarm)
        {
            CROIAlarmStatus roi_status;
            AlarmCheckingResults roi_result;
            return Update(alarm, out roi_status, out roi_result);
        }

        /// <summary>
        /// roi_result reports the change for this region, while the return value reports the
        /// overall change. E.g. when region 1 alarms, both are AlarmTrigger. When region 2 then
        /// alarms, roi_result is AlarmTrigger and the return is Normal. When region 1 clears,
        /// roi_result is AlarmStop and the return is Normal. When region 2 clears, both are
        /// AlarmStop.
        /// </summary>
        public AlarmCheckingResults Update(CIVSAlarm alarm, out CROIAlarmStatus roi_status, out AlarmCheckingResults roi_result)
        {
            roi_status = null;
            roi_result = AlarmCheckingResults.Normal;
            lock (ROI_AlarmStatus)
            {
                if (alarm.isAlarm)
                {
                    if (!ROI_AlarmStatus.ContainsKey(alarm.ROI_index))
                    {
                        ROI_AlarmStatus.Add(alarm.ROI_index, new CROIAlarmStatus(alarm.ROI_index));
                        roi_result = AlarmCheckingResults.AlarmTrigger;
                    }

                    roi_status = ROI_AlarmStatus[alarm.ROI_index];
                    // The object list is stored first; for LPR it is replaced by the plate info,
                    // which is what CROIAlarmStatus.LPRInfo reads.
                    roi_status.ext_info = alarm.objectInfo;
                    roi_status.lastRecvTime = DateTime.Now;
                    roi_status.ROI_Info = alarm.Points;
                    

                    if (ivsType == IVSTypes.LPR) { roi_status.ext_info = alarm.LPRInfo; }
                    if (_isAlarm) return AlarmCheckingResults.Normal;
                    _isAlarm = true;
                    _AlarmTime = roi_status.lastRecvTime;
                    return AlarmCheckingResults.AlarmTrigger;
                }

                if (ROI_AlarmStatus.ContainsKey(alarm.ROI_index))
                {
                    roi_status = ROI_AlarmStatus[alarm.ROI_index];
                    ROI_AlarmStatus.Remove(alarm.ROI_index);
                    roi_result = AlarmCheckingResults.AlarmStop;
                }

                // Any region still active keeps the overall alarm on.
                if (ROI_AlarmStatus.Count > 0) return AlarmCheckingResults.Normal;
                if (!_isAlarm) return AlarmCheckingResults.Normal;
                _isAlarm = false;
                return AlarmCheckingResults.AlarmStop;
            }
        }

        public List<Point[]> GetAlarmPoints()
        {
            if (!isAlarm) return null;
            List<Point[]> pointsAry = new List<Point[]>();
            lock (ROI_AlarmStatus)
            {
                foreach (CROIAlarmStatus roiStatus in ROI_AlarmStatus.Values) { if (roiStatus.ROI_Info != null) pointsAry.Add(roiStatus.ROI_Info.ToArray()); }
            }
            return pointsAry.Count > 0 ? pointsAry : null;
        }

        public List<CROIAlarmStatus> GetROIAlarmStatus()
        {
            if (!isAlarm) return null;
            lock (ROI_AlarmStatus)
            {
                // Returns a copied list, so callers can walk it outside the lock; the entries
                // themselves are shared.
                return ROI_AlarmStatus.Count > 0 ? new List<CROIAlarmStatus>(ROI_AlarmStatus.Values) : null;
            }
        }

        public List<CIVSROIAlarmObject> GetROIAlarmObjInfo()
        {
            if (!isAlarm) return null;
            lock (ROI_AlarmStatus)
            {
                if (ROI_AlarmStatus.Count <= 0) return null;
                List<CIVSROIAlarmObject> retAry = new List<CIVSROIAlarmObject>();
                foreach (CROIAlarmStatus roiStatus in ROI_AlarmStatus.Values)
                {
                    List<CIVSROIAlarmObject> objAry = roiStatus.ext_info as List<CIVSROIAlarmObject>;
                    if (objAry != null) { retAry.AddRange(objAry); }
                }
                return retAry;
            }
        }
    }
}
