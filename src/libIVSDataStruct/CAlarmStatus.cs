/*
 * Keeps alarm state for one detection type. A derived class passes each incoming alarm of type T
 * to Update, which tracks active regions in a dictionary keyed by region index and reports changes
 * as AlarmCheckingResults. Each region entry carries region info of type R and extra data.
 */
using System;
using System.Collections.Generic;

namespace libIVSDataStruct
{
    public abstract class CAlarmStatus<T, R>
    {
        /// <summary>
        /// Active regions by region index; CIVSAlarmStatus locks this dictionary around its reads
        /// and writes.
        /// </summary>
        protected Dictionary<int, CROIAlarmStatus> ROI_AlarmStatus;
        protected IVSTypes _ivsType;
        protected bool _isAlarm;
        public object token;

        protected DateTime _AlarmTime = DateTime.Now;

        protected CAlarmStatus(IVSTypes IVS_Type)
        {
            _isAlarm = false;
            _ivsType = IVS_Type;
            ROI_AlarmStatus = new Dictionary<int, CROIAlarmStatus>();
        }

        public IVSTypes ivsType { get { return _ivsType; } }
        public virtual bool isAlarm { get { return _isAlarm; } }
        public DateTime AlarmTime { get { return _AlarmTime; } }

        public abstract AlarmCheckingResults Update(T alarm);

        public class CROIAlarmStatus
        {
            public int roiIndex;
            public R ROI_Info = default(R);
            internal object ext_info;
            public object token;
            public DateTime lastRecvTime = DateTime.Now;
            public readonly DateTime createTime = DateTime.Now;

            public CROIAlarmStatus(int ROI_Index)
            {
                roiIndex = ROI_Index;
                ROI_Info = default(R);
                ext_info = null;
            }

            public CLPRInfo LPRInfo { get { return ext_info as CLPRInfo; } }
        }
    }
}
