using System;
using System.Data;
using System.IO;
using System.Reflection;
using Mono.Data.Sqlite;

namespace AlneNix
{
    /// <summary>
    /// The recorder's SQLite database (CGlobal.Config.NVRDB, or NVRDB.db beside the program):
    /// the recording files (T_file) and the alarm log (T_alarm). The schema is NVRDB.sql.
    /// </summary>
    public class CNVRDB
    {
        public enum DBErrCode
        {
            OK = 0,
            Fault = 1,
            NoFile = 2
        }

        private static object _lock = new object();
        private static string _schema;

        private static SqliteConnection Open()
        {
            string path = CGlobal.Config.NVRDB;
            if (string.IsNullOrEmpty(path))
            {
                path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NVRDB.db");
            }
            SqliteConnection conn = new SqliteConnection("Data Source=" + path + ";Version=3");
            conn.Open();
            if (_schema == null)
            {
                using (StreamReader sr = new StreamReader(Assembly.GetExecutingAssembly().GetManifestResourceStream("AlneNix.NVRDB.sql")))
                {
                    _schema = sr.ReadToEnd();
                }
            }
            using (SqliteCommand cmd = new SqliteCommand(_schema, conn))
            {
                cmd.ExecuteNonQuery();
            }
            return conn;
        }

        private static SqliteCommand Command(SqliteConnection conn, string sql, params object[] nameValues)
        {
            SqliteCommand cmd = new SqliteCommand(sql, conn);
            for (int i = 0; i < nameValues.Length; i += 2)
            {
                cmd.Parameters.AddWithValue((string)nameValues[i], nameValues[i + 1]);
            }
            return cmd;
        }

        public static int ExecuteNonQuery(string sql)
        {
            lock (_lock)
            {
                using (SqliteConnection conn = Open())
                using (SqliteCommand cmd = Command(conn, sql))
                {
                    return cmd.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// The file that channel RecNo writes to next, marked open: its Used file, else a New
        /// file on the first online drive that is neither Full nor Bad, else (hddfull) the
        /// oldest Full file on an online drive, to Recycle.
        /// </summary>
        public static DBErrCode GetWriteFile(int RecNo, string mac, string CameraName, ref TxStruct.DBFileInfo fi, ref bool hddfull)
        {
            try
            {
                lock (_lock)
                {
                    using (SqliteConnection conn = Open())
                    {
                        using (SqliteCommand cmd = Command(conn, "select SN, FileName, Status, UseSpace, StartTime, EndTime from T_file where RecNo=@RecNo and Status=@Used order by EndTime desc",
                            "@RecNo", RecNo, "@Used", (int)TxEnum.FileStatus.Used))
                        {
                            if (ReadFile(cmd, fi))
                            {
                                return MarkOpen(conn, fi, RecNo, mac, CameraName);
                            }
                        }
                        TxStruct.HDDInfo hdd = CGlobal.HDDs.Find(h => h.Online && h.Status == TxEnum.HDStatus.Normal);
                        if (hdd != null)
                        {
                            fi.SerialNumber = hdd.SerialNumber;
                            fi.Driver = hdd.Driver;
                            fi.FileName = string.Format("{0:D3}{1:yyyyMMddHHmmssfff}.avi", RecNo, DateTime.UtcNow);
                            fi.FullFileName = Path.Combine(RecordDir(hdd.Driver), fi.FileName);
                            fi.Status = TxEnum.FileStatus.New;
                            Directory.CreateDirectory(RecordDir(hdd.Driver));
                            using (SqliteCommand cmd = Command(conn, "insert into T_file (SN, FileName, Status) values (@SN, @FileName, @Status)",
                                "@SN", (long)fi.SerialNumber, "@FileName", fi.FileName, "@Status", (int)fi.Status))
                            {
                                cmd.ExecuteNonQuery();
                            }
                            return MarkOpen(conn, fi, RecNo, mac, CameraName);
                        }
                        hddfull = true;
                        using (SqliteCommand cmd = Command(conn, "select SN, FileName, Status, UseSpace, StartTime, EndTime from T_file where Status=@Full order by StartTime",
                            "@Full", (int)TxEnum.FileStatus.Full))
                        {
                            if (ReadFile(cmd, fi))
                            {
                                fi.Status = TxEnum.FileStatus.Recycle;
                                fi.UseSpace = 0;
                                fi.StartTime = 0;
                                fi.EndTime = 0;
                                using (SqliteCommand up = Command(conn, "update T_file set Status=@Status, UseSpace=0, StartTime=0, EndTime=0, ErrorNum=0 where SN=@SN and FileName=@FileName",
                                    "@Status", (int)fi.Status, "@SN", (long)fi.SerialNumber, "@FileName", fi.FileName))
                                {
                                    up.ExecuteNonQuery();
                                }
                                return MarkOpen(conn, fi, RecNo, mac, CameraName);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                CLog.WriteLine(CLog.LogType.Execption, "CNVRDB::GetWriteFile {0}", ex.Message);
                return DBErrCode.Fault;
            }
            return DBErrCode.NoFile;
        }

        /// <summary>
        /// Fills fi from the first row whose drive is online and not Bad.
        /// </summary>
        private static bool ReadFile(SqliteCommand cmd, TxStruct.DBFileInfo fi)
        {
            using (SqliteDataReader r = cmd.ExecuteReader())
            {
                while (r.Read())
                {
                    uint sn = (uint)r.GetInt64(0);
                    TxStruct.HDDInfo hdd = CGlobal.HDDs.Find(h => h.SerialNumber == sn && h.Online && h.Status != TxEnum.HDStatus.Bad);
                    if (hdd == null)
                    {
                        continue;
                    }
                    fi.SerialNumber = sn;
                    fi.Driver = hdd.Driver;
                    fi.FileName = r.GetString(1);
                    fi.FullFileName = Path.Combine(RecordDir(hdd.Driver), fi.FileName);
                    fi.Status = (TxEnum.FileStatus)r.GetInt32(2);
                    fi.UseSpace = r.GetInt64(3);
                    fi.StartTime = r.GetInt32(4);
                    fi.EndTime = r.GetInt32(5);
                    return true;
                }
            }
            return false;
        }

        private static DBErrCode MarkOpen(SqliteConnection conn, TxStruct.DBFileInfo fi, int RecNo, string mac, string CameraName)
        {
            fi.RecNo = RecNo;
            fi.OpenFlag = true;
            using (SqliteCommand cmd = Command(conn, "update T_file set Open=1, RecNo=@RecNo, MAC=@MAC, CameraName=@CameraName where SN=@SN and FileName=@FileName",
                "@RecNo", RecNo, "@MAC", mac, "@CameraName", CameraName, "@SN", (long)fi.SerialNumber, "@FileName", fi.FileName))
            {
                cmd.ExecuteNonQuery();
            }
            return DBErrCode.OK;
        }

        /// <summary>
        /// The drive's record folder: NVRHDLabel on the drive letter, or in the folder the drive
        /// names.
        /// </summary>
        private static string RecordDir(string driver)
        {
            return Path.Combine(driver.Length == 1 ? driver + @":\" : driver, CGlobal.Config.NVRHDLabel);
        }

        public static void DeleteFile(TxStruct.DBFileInfo fi)
        {
            lock (_lock)
            {
                using (SqliteConnection conn = Open())
                using (SqliteCommand cmd = Command(conn, "delete from T_file where SN=@SN and FileName=@FileName",
                    "@SN", (long)fi.SerialNumber, "@FileName", fi.FileName))
                {
                    cmd.ExecuteNonQuery();
                }
            }
        }

        public static int GetFileErrorNum(uint SerialNumber, string FileName)
        {
            lock (_lock)
            {
                using (SqliteConnection conn = Open())
                using (SqliteCommand cmd = Command(conn, "select ErrorNum from T_file where SN=@SN and FileName=@FileName",
                    "@SN", (long)SerialNumber, "@FileName", FileName))
                {
                    object n = cmd.ExecuteScalar();
                    return n == null ? 0 : Convert.ToInt32(n);
                }
            }
        }

        public static void FileErrorIncrease(uint SerialNumber, string FileName, int n)
        {
            lock (_lock)
            {
                using (SqliteConnection conn = Open())
                using (SqliteCommand cmd = Command(conn, "update T_file set ErrorNum=ErrorNum+@n where SN=@SN and FileName=@FileName",
                    "@n", n, "@SN", (long)SerialNumber, "@FileName", FileName))
                {
                    cmd.ExecuteNonQuery();
                }
            }
        }

        public static void AddAlarmLog(TxStruct.AlarmLogInfo info)
        {
            lock (_lock)
            {
                using (SqliteConnection conn = Open())
                using (SqliteCommand cmd = Command(conn, "insert into T_alarm (RecNo, Type, MAC, CameraName, StartTime, EndTime) values (@RecNo, @Type, @MAC, @CameraName, @StartTime, @EndTime)",
                    "@RecNo", info.RecNo, "@Type", (int)info.Type, "@MAC", info.MAC, "@CameraName", info.CameraName, "@StartTime", info.StartTime, "@EndTime", info.EndTime))
                {
                    cmd.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Sets the end time of the row with the same channel, type and start time.
        /// </summary>
        public static void UpdateAlarmLog(TxStruct.AlarmLogInfo info)
        {
            lock (_lock)
            {
                using (SqliteConnection conn = Open())
                using (SqliteCommand cmd = Command(conn, "update T_alarm set EndTime=@EndTime where RecNo=@RecNo and Type=@Type and StartTime=@StartTime",
                    "@EndTime", info.EndTime, "@RecNo", info.RecNo, "@Type", (int)info.Type, "@StartTime", info.StartTime))
                {
                    cmd.ExecuteNonQuery();
                }
            }
        }
    }
}
