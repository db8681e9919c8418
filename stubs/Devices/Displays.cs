// Stand-ins for the customer display drivers Market.exe creates in displays.vb:
//  - "DrvDspl.v1_2": the Shtrih-M customer display driver (InitialDispl, ClearDispl, EnterStr, ShowVisual);
//  - "AddIn.Line45": the ATOL customer display driver (DeviceEnabled, CreateWindow, Clear, DisplayText,
//    ShowProperties).
// Each keeps what the display shows and writes every change of it to display-shtrihm.journal.txt or
// display-atol.journal.txt (folder: see Journal.cs).
using System;
using System.Runtime.InteropServices;

namespace DeviceStubs
{
    [ComVisible(true), ProgId("DrvDspl.v1_2")]
    public class DrvDspl
    {
        private const string Device = "display-shtrihm";
        public string Text { get; private set; } = "";

        public int InitialDispl() { return 0; }
        public int ClearDispl() { Text = ""; return 0; }

        /// <summary>Shows text from the given position (the program always passes 0).</summary>
        public int EnterStr(int position, string text)
        {
            Text = text;
            Journal.Write(Device, "[" + Journal.Now() + "]\r\n" + text.TrimEnd('\r', '\n'));
            return 0;
        }

        /// <summary>The settings dialog of the real driver; the stand-in has nothing to set.</summary>
        public int ShowVisual() { return 0; }
    }

    [ComVisible(true), ProgId("AddIn.Line45")]
    public class Line45
    {
        private const string Device = "display-atol";
        private int rows = 2, columns = 20;
        public bool DeviceEnabled { get; set; }
        public string Text { get; private set; } = "";

        public int CreateWindow(int left, int top, int rowCount, int columnCount, int viewRows, int viewColumns)
        {
            rows = rowCount; columns = columnCount;
            return 0;
        }

        public int Clear() { Text = ""; return 0; }

        /// <summary>Shows the text cut to the window (rows x columns); -1 when the device is not enabled.</summary>
        public int DisplayText(string text, int mode)
        {
            if (!DeviceEnabled) return -1;
            var lines = text.Replace("\r", "").Split('\n');
            var shown = new System.Collections.Generic.List<string>();
            for (int i = 0; i < lines.Length && shown.Count < rows; i++)
                if (lines[i].Length > 0 || i < lines.Length - 1) shown.Add(lines[i].Length > columns ? lines[i].Substring(0, columns) : lines[i]);
            Text = string.Join("\r\n", shown);
            Journal.Write(Device, "[" + Journal.Now() + "]\r\n" + Text);
            return 0;
        }

        public int ShowProperties() { return 0; }
    }
}
