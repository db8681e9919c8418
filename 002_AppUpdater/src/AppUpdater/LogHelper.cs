/*
 * Appends timestamped lines to one log file per day under the updates folder, and trims old logs
 * so only the ten newest files remain.
 */
using System;
using System.IO;
using System.Linq;

namespace AppUpdater
{
    internal static class LogHelper
    {
        private static string logFolder = Info.updatesFolder + @"\Logs\";

        /// <summary>
        /// Any failure, such as a missing folder or a locked file, is swallowed, so logging never
        /// stops the caller.
        /// </summary>
        public static void WriteLog(string msg)
        {
            try
            {
                CheckLogFolderExists();
                var todayHistoryFileName = logFolder + DateTime.Now.ToString("yyyy-MM-dd") + ".log";
                var prefix = DateTime.Now.ToString("s") + " | ";
                File.AppendAllText(todayHistoryFileName, prefix + msg + "\r\n");
            }
            catch (Exception)
            {
            }
        }

        private static void CheckLogFolderExists()
        {
            if (!Directory.Exists(logFolder))
            {
                Directory.CreateDirectory(logFolder);
            }
        }

        /// <summary>
        /// Unlike WriteLog this lets exceptions through, so callers catch them.
        /// </summary>
        public static void DeleteOldLogs()
        {
            if (!Directory.Exists(logFolder))
            {
                return;
            }
            var files = Directory.GetFiles(logFolder, "*.log");
            // Names are yyyy-MM-dd, so name order is date order; with twelve logs, the two oldest
            // dates are deleted.
            var filesToDelete = files.OrderByDescending(x => new FileInfo(x).Name).Skip(10);
            foreach (var file in filesToDelete)
            {
                File.Delete(file);
            }
        }
    }
}
