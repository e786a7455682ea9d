using System;
using System.Collections.Generic;

namespace AlneNix
{
    /// <summary>
    /// The recorder's shared state: its configuration, the recording drives and the NIC it
    /// answers on.
    /// </summary>
    public class CGlobal
    {
        public class CConfigMachine
        {
            public int MAX_HDD_SLOT_NUM = 4;
            public int MAX_REC_CHANNEL = 16;
        }

        /// <summary>
        /// The largest frame that is written to a recording file.
        /// </summary>
        public const int MAX_BITRATE_SIZE = 2 * 1024 * 1024;

        public static CConfig Config = new CConfig();
        public static CConfigMachine ConfigMachine = new CConfigMachine();
        public static List<TxStruct.HDDInfo> HDDs = new List<TxStruct.HDDInfo>();

        /// <summary>
        /// The NIC set in the configuration.
        /// </summary>
        public static TxStruct.NICInfo nic
        {
            get { return Config.nic; }
        }

        /// <summary>
        /// Counts a write fault on the drive; at HDD_EXCEPTION_THRESHOLD faults it is Bad.
        /// </summary>
        public static void ExceptionIncrease(string driver)
        {
            lock (HDDs)
            {
                foreach (TxStruct.HDDInfo hdd in HDDs)
                {
                    if (hdd.Driver == driver)
                    {
                        hdd.ExceptionCount++;
                        if (hdd.ExceptionCount >= Config.HDD_EXCEPTION_THRESHOLD)
                        {
                            hdd.Status = TxEnum.HDStatus.Bad;
                        }
                    }
                }
            }
        }

        public static void SetHDStatus(string driver, TxEnum.HDStatus status)
        {
            lock (HDDs)
            {
                foreach (TxStruct.HDDInfo hdd in HDDs)
                {
                    if (hdd.Driver == driver)
                    {
                        hdd.Status = status;
                    }
                }
            }
        }
    }
}
