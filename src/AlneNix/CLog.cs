using System;
using System.IO;

namespace AlneNix
{
    /// <summary>
    /// Writes log lines to log\yyyyMMdd.log beside the program.
    /// </summary>
    public class CLog
    {
        public enum LogType
        {
            System,
            Info,
            Warring,
            Error,
            Execption
        }

        private static object _lock = new object();

        public static void WriteLine(string format, params object[] args)
        {
            WriteLine(LogType.Info, format, args);
        }

        public static void WriteLine(LogType type, string format, params object[] args)
        {
            try
            {
                string dir = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "log");
                string line = string.Format("{0:yyyy/MM/dd HH:mm:ss} [{1}] {2}", DateTime.Now, type, string.Format(format, args));
                lock (_lock)
                {
                    Directory.CreateDirectory(dir);
                    File.AppendAllText(Path.Combine(dir, DateTime.Now.ToString("yyyyMMdd") + ".log"), line + Environment.NewLine);
                }
            }
            catch (Exception)
            {
            }
        }
    }
}
