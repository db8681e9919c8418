/*
 * Runs a restart sequence on a background STA thread started from the window constructor. It runs
 * the updater with the first command-line argument when one is given, then launches Market.exe
 * from the parent folder and ends the process. Status text and window visibility changes go to the
 * UI thread through the dispatcher, because Do runs off that thread. Any exception is shown in a
 * message box before the process exits.
 */
using System;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Threading;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Markup;
using System.IO;

namespace AppRestarter
{
    public partial class MainWindow
    {
        public MainWindow()
        {
            InitializeComponent();

            // IsBackground lets the process end without waiting on this thread, which itself ends
            // the app through Environment.Exit.
            var objThread = new Thread(Do)
            {
                IsBackground = true
            };
            objThread.SetApartmentState(ApartmentState.STA);
            objThread.Start();
        }

        /// <summary>
        /// Invoke blocks until the UI thread has set the text, so the status messages appear in the
        /// order they are sent.
        /// </summary>
        private void SetText(string text)
        {
            // ReSharper disable once ConditionIsAlwaysTrueOrFalse
            Application.Current.Dispatcher?.Invoke((Action)(() => { TxtMessage.Text = text; }));
        }

        private void Do()
        {
            try
            {
                // Market.exe starts the restarter from its own current directory: the relative
                // paths below are taken from the restarter's folder (Restarter\ beside Market.exe).
                Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory);
                SetText("Please, wait...");

                var args = String.Empty;
                var skipUpdate = false;

                var arguments = Environment.GetCommandLineArgs();
                if (arguments.Length > 1)
                {
                    // Only the first argument is passed on, lowercased; for example "/Update"
                    // becomes "/update".
                    args = arguments[1].ToLower();
                }

                if (args == String.Empty)
                {
                    skipUpdate = true;
                }

                if (!skipUpdate)
                {
                    // Relative paths resolve against the current directory, the executable's
                    // folder (set above).
                    if (File.Exists(@"..\Updater\App.Updater.exe"))
                    {
                        var process = new Process
                        {
                            StartInfo =
                            {
                                FileName = @"..\Updater\App.Updater.exe",
                                Arguments = args,
                                Verb = "runas"
                            }
                        };

                        // ReSharper disable once ConditionIsAlwaysTrueOrFalse
                        Application.Current.Dispatcher?.Invoke((Action)(() => { Visibility = Visibility.Hidden; }));

                        // WaitForExit keeps Market.exe from starting until the updater has
                        // finished, and the window stays hidden meanwhile.
                        process.Start();
                        process.WaitForExit();

                        // ReSharper disable once ConditionIsAlwaysTrueOrFalse
                        Application.Current.Dispatcher?.Invoke((Action)(() => { Visibility = Visibility.Visible; }));
                    }
                    else
                    {
                        SetText("File App.Updater not found");
                    }
                }

                SetText("Application running...");

                // The working directory is set to the parent folder so that Market.exe resolves
                // its own relative paths from there.
                var startInfo = new ProcessStartInfo(@"..\Market.exe")
                    { WorkingDirectory = new DirectoryInfo(@"..\").FullName };
                Process.Start(startInfo);
            }
            catch (Exception exception)
            {
                // This worker thread is STA, and the message box blocks here until it is
                // dismissed.
                MessageBox.Show(@"App.Restarter make exception: " + exception, @"App.Restarter",
                    MessageBoxButton.OK, MessageBoxImage.Hand);
            }

            // Reached both on success and after an error, and the exit code is 0 in both cases.
            Environment.Exit(0);
        }
    }
}
