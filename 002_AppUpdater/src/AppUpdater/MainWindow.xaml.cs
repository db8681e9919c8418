/*
 * Applies a packaged update to the program one folder above this updater, running the whole
 * sequence on a background thread behind a status window. It reads info.json from an update
 * subfolder picked by the first command-line argument and compares its version with Market.exe's
 * product version. It then checks update.zip against an MD5, waits for Market.exe to exit, and
 * confirms the destination files can be locked. Finally it extracts to a temp folder and copies
 * over the program. Progress goes to the window through SetText and to the log through LogHelper,
 * and Do ends the process with Environment.Exit.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Security.Cryptography;
using System.Threading;
using System.Windows;
using Newtonsoft.Json;

namespace AppUpdater
{
    public partial class MainWindow
    {
        /// <summary>
        /// Shape of info.json; missing fields keep these defaults.
        /// </summary>
        private class UpdateInfo
        {
            public Version Version { get; set; } = new Version(1, 0);

            /// <summary>
            /// An empty hash never equals a computed one, so an info.json without MD5 always fails
            /// the check.
            /// </summary>
            public string MD5 { get; set; } = string.Empty;
        }

        public MainWindow()
        {
            InitializeComponent();
            // Background so the thread never keeps the process alive on its own; Do exits the
            // process itself when finished.
            var thread = new Thread(Do);
            thread.SetApartmentState(ApartmentState.STA);
            thread.IsBackground = true;
            thread.Start();
        }

        private void SetText(string text)
        {
            // The text box belongs to the UI thread, so the update is marshalled there; the short
            // sleep keeps each message visible.
            Application.Current.Dispatcher?.Invoke(() => { TxtMessage.Text = text; });
            Thread.Sleep(100);
        }

        private void Do()
        {
            try
            {
                // "..\Market.exe" and ".." below are the program folder seen from Updater\, whatever
                // current directory the restarter's elevated start gives.
                Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory);
                LogHelper.WriteLog("\r\n" +
                                   "\r\n" +
                                   "--------------------------------\r\nUpdater started");
                try
                {
                    LogHelper.DeleteOldLogs();


                }
                catch (Exception ex)
                {
                    LogHelper.WriteLog("Exception on delete old logs: " + ex);
                }

                // The argument is lowercased with slashes stripped, so "/Beta" selects subfolder
                // "beta"; with no argument the root updates folder is used.
                var subFolder = string.Empty;
                var commandLineArgs = Environment.GetCommandLineArgs();
                if (commandLineArgs.Length > 1)
                {
                    subFolder = commandLineArgs[1].ToLower().Replace("/", "");
                }

                LogHelper.WriteLog("Update subfolder: " + subFolder);

                SetText("Check update for application.");

                var infoName = "info.json";
                var updateName = "update.zip";
                var updatesFolder = Info.updatesFolder + subFolder + "/";

                // With no info.json there is nothing to apply; this is also the state left after a
                // successful update deletes the subfolder.
                if (!File.Exists(updatesFolder + infoName))
                {
                    LogHelper.WriteLog("Info file not found");
                    Environment.Exit(0);
                    return;
                }

                var updateInfo = JsonConvert.DeserializeObject<UpdateInfo>(
                    File.ReadAllText(updatesFolder + infoName));
                // The Version constructor throws on a string it cannot parse, which lands in the
                // outer catch.
                var appVersion = new Version(
                    FileVersionInfo.GetVersionInfo("..\\Market.exe").ProductVersion);

                SetText($"Current version: {appVersion}");
                LogHelper.WriteLog($"Current version: {appVersion}");

                if (updateInfo.Version > appVersion)
                {
                    SetText($"New version is available ");
                    LogHelper.WriteLog("New version is available: " + updateInfo.Version);

                    // GetMd5HashForFile yields lowercase hex and the comparison is case-sensitive,
                    // so info.json must store the hash in lowercase.
                    if (GetMd5HashForFile(updatesFolder + updateName) != updateInfo.MD5)
                    {
                        SetText("Control sum is not valid");
                        LogHelper.WriteLog("Archive control sum is not valid. Exiting...");
                        Environment.Exit(0);
                        return;
                    }

                    string appName = "Market.exe";
                    var processes = Process.GetProcessesByName(Path.GetFileNameWithoutExtension(appName));
                    var waitingSeconds = 60;
                    var waitIntervalSeconds = 10;

                    // Polls every 10 seconds for up to 60: six sleeps at most before giving up.
                    while (processes.Any() && waitingSeconds > 0)
                    {
                        SetText($"Market.exe is still running. Waiting for it to close...");
                        LogHelper.WriteLog("Market.exe is still running. Waiting for it to close...");
                        Thread.Sleep(waitIntervalSeconds * 1000);
                        waitingSeconds -= waitIntervalSeconds;
                        processes = Process.GetProcessesByName(Path.GetFileNameWithoutExtension(appName));
                    }

                    if (processes.Any())
                    {
                        SetText($"Market.exe did not close within {waitingSeconds} seconds. Update aborted");
                        LogHelper.WriteLog(
                            $"Market.exe did not close within {waitingSeconds} seconds. Exiting...");
                        Thread.Sleep(2000);
                        Environment.Exit(0);
                        return;
                    }

                    SetText("Market.exe is closed. Proceeding with the update...");
                    LogHelper.WriteLog("Market.exe is closed. Proceeding...");

                    LogHelper.WriteLog("Opening update archive");
                    var archive = ZipFile.Open(updatesFolder + updateName, ZipArchiveMode.Read);
                    // A fresh GUID gives each run its own folder, so leftovers from earlier runs
                    // cannot collide.
                    var tempFolder = Path.Combine(Path.GetTempPath(), "AppUpdater_" + Guid.NewGuid());
                    if (!Directory.Exists(tempFolder))
                    {
                        Directory.CreateDirectory(tempFolder);
                    }

                    LogHelper.WriteLog("Extract update archive to temp folder");
                    archive.ExtractToDirectory(tempFolder);

                    var tempFolderInfo = new DirectoryInfo(tempFolder);
                    LogHelper.WriteLog("Copy files from temp folder to app folder");
                    // Skips files whose immediate folder ends in \Updater or \Restarter, so those
                    // folders are not overwritten; a file in a deeper subfolder of them still
                    // passes. A null DirectoryName compares as not false and is skipped too.
                    var files = tempFolderInfo.GetFiles("*.*", SearchOption.AllDirectories)
                        .Where(f => f.DirectoryName?.EndsWith(@"\Updater") == false &&
                                    !f.DirectoryName.EndsWith(@"\Restarter")).ToList();
                    var filesFree = false;
                    // Up to three tries with a 20-second wait after each failure; even the last
                    // failed try waits before the loop ends.
                    for (var i = 0; i < 3; i++)
                    {
                        if (!CheckAppPathToWritable(files, tempFolder))
                        {
                            LogHelper.WriteLog("Some files in destination folder not free. Wait...");
                            Thread.Sleep(20000);
                            continue;
                        }

                        LogHelper.WriteLog("All files is free");
                        filesFree = true;
                        break;
                    }

                    // Aborting before any copy leaves the program folder untouched; the archive is
                    // closed before its temp copy is deleted.
                    if (!filesFree)
                    {
                        SetText("Some files in destination folder are locked. Update aborted");
                        LogHelper.WriteLog("Some files in destination folder not free. Exiting...");
                        archive.Dispose();
                        tempFolderInfo.Delete(true);
                        Thread.Sleep(2000);
                        Environment.Exit(0);
                        return;
                    }


                    foreach (var file in files)
                    {
                        // Swapping the temp prefix for ".." maps, for example,
                        // Temp\AppUpdater_x\lib\a.dll to ..\lib\a.dll, which is the program folder
                        // because the current directory is the updater's base directory.
                        var destFile = file.FullName.Replace(tempFolder, "..");
                        var destFileInfo = new FileInfo(destFile);
                        if (destFileInfo.Directory?.Exists == false)
                        {
                            destFileInfo.Directory.Create();
                        }

                        File.Copy(file.FullName, destFile, true);
                    }

                    archive.Dispose();
                    LogHelper.WriteLog("Delete temp folder");
                    tempFolderInfo.Delete(true);

                    LogHelper.WriteLog("Delete update subfolder");
                    // Removing the subfolder, including info.json, makes the next run stop at the
                    // missing-info check.
                    Directory.Delete(updatesFolder, true);
                }
                else
                {
                    SetText("No update available");
                    LogHelper.WriteLog("No update available");
                }
            }
            catch (Exception ex)
            {
                // Failures are shown to the user and logged, then control falls through to the
                // common exit below.
                MessageBox.Show("App.Updater make exception: " + ex, "App.Updater", MessageBoxButton.OK,
                    MessageBoxImage.Error);
                LogHelper.WriteLog("Exception: " + ex);
            }

            LogHelper.WriteLog("Closing app.updater\r\n\r\n");
            Environment.Exit(0);
        }

        /// <summary>
        /// Opens every destination file that already exists with FileShare.None and closes it at
        /// once; any open that fails, such as on a file held by another process, makes the result
        /// false. Destinations that do not exist yet are not checked.
        /// </summary>
        private static bool CheckAppPathToWritable(IEnumerable<FileInfo> copiedFiles, string tempFolder)
        {
            try
            {
                foreach (var fileInfo in copiedFiles)
                {
                    var pasteFileInfo = new FileInfo(fileInfo.FullName.Replace(tempFolder, ".."));
                    if (pasteFileInfo.Exists)
                    {
                        using (pasteFileInfo.Open(FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None))
                        {
                            // Do nothing
                        }
                    }
                }
            }
            catch (Exception)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Hashes the whole file and formats it as unbroken lowercase hex: bytes AB 01 become
        /// "AB-01", then "ab01".
        /// </summary>
        private static string GetMd5HashForFile(string filename)
        {
            using (var md5 = MD5.Create())
            {
                using (var stream = File.OpenRead(filename))
                {
                    return BitConverter.ToString(md5.ComputeHash(stream)).Replace("-", "").ToLowerInvariant();
                }
            }
        }
    }
}
