/*
 * Appends timestamped lines to one daily log file shared by the whole process, with all work done
 * under a single lock. Log resolves the file name and reopens the stream when the date in China
 * Standard Time changes. It writes a start banner on each open and appends each entry as UTF-8.
 * Close writes an end banner and releases the stream, and the next Log call reopens it. Times go
 * through ConvertToEast8Time, which falls back to local time if that zone cannot be found.
 */
using System;
using System.IO;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using CefSharp;
using CefSharp.Internals;

namespace quameVik.CoreCefSharp {
    public static class LogContext {
        /// <summary>
        /// Directory for the daily files; a null value formats as empty, giving a path that begins
        /// with a backslash.
        /// </summary>
        internal static string _log_path = null;

        private static FileStream m_writer = null;
        private static string _log_file_name = null;
        /// <summary>
        /// Computed once when the class initializes, so this fallback name keeps the date of first
        /// use.
        /// </summary>
        private static readonly string cef_log = "CefSharp\\CefSharp.Debug." + DateTime.Now.ConvertToEast8Time().ToString("yyyyMMdd") + ".log";

        private static readonly object m_lock = new object();

        private static string GetTimiZoneString() {
            DateTime dt = DateTime.Now;
            string local_time_zone = $"East 8 TimeZone:{dt.ConvertToEast8Time():yyyy-MM-dd HH:mm:ss}, ";
            local_time_zone += $"Local TimeZone:{dt:yyyy-MM-dd HH:mm:ss}\r\n";
            return local_time_zone;
        }

        /// <summary>
        /// Callers hold m_lock. Any write failure, including a null stream, is swallowed. GetBytes
        /// never emits a byte-order mark, whatever the constructor flag says.
        /// </summary>
        private static void WriteFileStream(string text) {
            try {
                UTF8Encoding utf8 = new UTF8Encoding(true);

                byte[] bytes = utf8.GetBytes(text + "\r\n");
                m_writer.Write(bytes, 0, bytes.Length);
                m_writer.Flush();
            } catch {
            }
        }
        /// <summary>
        /// Log calls Close while already holding m_lock; this works because Monitor locks are
        /// reentrant on the same thread.
        /// </summary>
        public static void Close() {
            lock (m_lock) {
                if (m_writer != null) {
                    WriteFileStream("End to write log on " + GetTimiZoneString() + "\r\n");

                    m_writer.Close();
                    m_writer = null;
                }
            }
        }

        public static void Log(string msg, string funcname) {
            Log(msg, funcname, "");
        }

        /// <summary>
        /// The caller's dt is subtracted from a UTC+8 "now", so it must already be in UTC+8. The
        /// format prints four or five decimals, e.g. 1.5 s as "1.5000".
        /// </summary>
        public static void LogTimeDifference(DateTime dt, string funcname) {
            var new_dt = DateTime.Now.ConvertToEast8Time();
            string timeDifferenceMsg = string.Format(">>>Time Difference={0}s", new_dt.Subtract(dt).TotalSeconds.ToString("0.0000#"));
            Log(timeDifferenceMsg, funcname, "");
        }
        public static void Log(string msg, string funname, string filename) {
            try {
                lock (m_lock) {
                    if (_log_file_name.IsEmpty()) {
                        _log_file_name = GetLogName("_log_");
                    }

                    DateTime dt = DateTime.Now;
                    string new_log = string.Intern(string.Format("{0}\\CefSharp.{1:yyyyMMdd}.log", _log_path, dt.ConvertToEast8Time()));
                    // Any name that differs from today's daily path is replaced here. That
                    // includes the GetLogName fallback and a name set by SetLogFileName. After
                    // midnight UTC+8, for example, the old file is closed and the next one opens
                    // under the new date.
                    if (!_log_file_name.EqualsIgnoreCase(new_log)) {
                        Close();
                        _log_file_name = new_log;
                    }

                    if (m_writer == null) {
                        // OpenOrCreate alone would overwrite from the start, so an existing file
                        // is positioned at its end to append.
                        bool isFileExists = File.Exists(_log_file_name);
                        m_writer = new FileStream(_log_file_name, FileMode.OpenOrCreate, FileAccess.Write);
                        if (isFileExists) {
                            m_writer.Seek(0, SeekOrigin.End);
                        }

                        WriteFileStream("Starting to write log on " + GetTimiZoneString() + "\r\n");
                    }

                    // The entry is month/day time to ten-thousandths of a second, then file name,
                    // message and function name in parentheses, separated by tabs. WriteFileStream
                    // adds a second CRLF, so a blank line follows each entry.
                    WriteFileStream(string.Format("{0:MM/dd HH:mm:ss.ffff}\t{1}\t{2}\t({3})\r\n", dt.ConvertToEast8Time(), filename, msg, funname));
                }
            } catch (Exception ex) {
                System.Console.WriteLine(ex);
            }
        }

        public static void Log(Exception ex, string funname, string filename) {
            Log(string.Format("Exception:[{0}]\n", ex), funname, filename);
        }

        /// <summary>
        /// Applies only while no name is set, and Log still replaces it with the daily path on its
        /// next call.
        /// </summary>
        public static void SetLogFileName(string fname) {
            if (_log_file_name.IsEmpty()) {
                _log_file_name = GetLogName(fname);
            }
        }

        /// <summary>
        /// An empty name or the "_log_" marker maps to a dated CefSharp.Debug file under the common
        /// application data folder. If that folder lookup throws, a random GUID file name relative
        /// to the working directory is used.
        /// </summary>
        private static string GetLogName(string fname) {
            string new_name = fname;
            if (new_name.IsEmpty() || new_name.EqualsIgnoreCase("_log_")) {
                try {
                    new_name = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), cef_log);
                } catch {
                    new_name = string.Format("{0:N}.log", Guid.NewGuid());
                }
            }
            return new_name;
        }

        /// <summary>
        /// 时间转换成东8时区时间
        /// </summary>
        /// <param name="localTime">本地时间</param>
        /// <returns>东八区时间</returns>
        public static DateTime ConvertToEast8Time(this DateTime localTime) {
            // If the zone id is not on the system, the exception is swallowed and the input comes
            // back unchanged. ConvertTime treats an Unspecified input as local time.
            try {
                //获取北京时间（东八区时区）  
                TimeZoneInfo desZone = TimeZoneInfo.FindSystemTimeZoneById("China Standard Time");
                return TimeZoneInfo.ConvertTime(localTime, desZone);
            } catch {
            }
            return localTime;
        }
    }
}
