// Stand-in for the FastReport .NET report designer/renderer (not rebuilt): EnvironmentSettings and PreviewButtons
// with the members Market.exe sets. As with the real component, settings made through any EnvironmentSettings apply
// to every report of the program; the preview window of Report.Show reads them.
using System;

namespace FastReport
{
    /// <summary>Buttons of the preview window. Print | Save | PageSetup = 133, the value Market.exe also writes as a number.</summary>
    [Flags]
    public enum PreviewButtons
    {
        Print = 1,
        Save = 4,
        PageSetup = 128,
    }

    public class PreviewSettings
    {
        public PreviewButtons Buttons { get; set; } = PreviewButtons.Print | PreviewButtons.Save | PreviewButtons.PageSetup;
        public bool ShowInTaskbar { get; set; }
    }

    public class ReportSettings
    {
        /// <summary>Whether a progress window shows while a report is prepared (the stand-in renders at once and shows none).</summary>
        public bool ShowProgress { get; set; } = true;
    }

    public class EnvironmentSettings
    {
        internal static readonly PreviewSettings Preview = new PreviewSettings();
        private static readonly ReportSettings Settings = new ReportSettings();

        public PreviewSettings PreviewSettings => Preview;
        public ReportSettings ReportSettings => Settings;
    }
}
