// Stand-in for the FastReport .NET report designer/renderer (commercial, not served on NuGet), which is not rebuilt:
// the Report members Market.exe calls. It lets the program run and shows what the program computed.
// Load reads the .frx template (XML); RegisterData and SetParameterValue keep the data and the parameter values.
// Show and Print render the template as plain text: every band of each ReportPage in the file's order, and in a band
// its TextObjects from top to bottom (those at one height on one line, left to right), with each [Parameter] and
// [Table.Column] in their Text filled in. A DataBand repeats for every row of its DataSource; a DataBand inside
// another takes only the rows that a <Relation> of the template's Dictionary ties to the outer row. A TextObject
// with Format="Number" (Format.DecimalDigits, default 2) or Format="Date" formats its values so. A <Total> of the
// Dictionary sums its Expression over the rows of its Evaluator DataBand and prints as [TotalName]; an expression
// [[a] - [b]] (bracketed terms joined by + and -) prints their sum. Below the text come
// all parameter values and the row count of each registered table.
// The text is written to <FASTREPORT_STUB_OUT>/<time>-<Show|Print>-<template>.txt, or to <temp>/FastReport/ when that
// variable is not set. Only without the variable (someone at the screen) does Show open a preview window, and Print
// with PrintSettings.ShowDialog ask for the printer first, as the real ones do; with it set, nothing waits for a user.
// Design opens the template's XML in a plain text editor (the visual designer is not rebuilt).
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;

namespace FastReport
{
    public class Report : IDisposable
    {
        private static int fileCounter;
        private XDocument template;
        private string fileName = "";
        private readonly Dictionary<string, DataTable> data = new Dictionary<string, DataTable>();
        private readonly Dictionary<string, object> parameters = new Dictionary<string, object>();
        private readonly Dictionary<string, decimal> totals = new Dictionary<string, decimal>();

        public PrintSettings PrintSettings { get; } = new PrintSettings();

        private static string OutFolder => Environment.GetEnvironmentVariable("FASTREPORT_STUB_OUT");
        private static bool Interactive => string.IsNullOrEmpty(OutFolder);

        public void Load(string fileName)
        {
            using (var stream = File.OpenRead(fileName))
                template = XDocument.Load(stream);
            this.fileName = fileName;
        }

        public void RegisterData(DataTable data, string name) => this.data[name] = data;

        public void RegisterData(DataSet data)
        {
            foreach (DataTable table in data.Tables) this.data[table.TableName] = table;
        }

        public void SetParameterValue(string complexName, object value) => parameters[complexName] = value;

        public void Show()
        {
            string text = Render();
            Write("Show", "", text);
            if (Interactive)
                using (var form = new PreviewForm(this, Title, text)) form.ShowDialog();
        }

        public void Print()
        {
            if (PrintSettings.ShowDialog && Interactive)
            {
                var settings = new PrinterSettings();
                if (!string.IsNullOrEmpty(PrintSettings.Printer)) settings.PrinterName = PrintSettings.Printer;
                using (var dialog = new PrintDialog { PrinterSettings = settings })
                {
                    if (dialog.ShowDialog() != DialogResult.OK) return;
                    PrintSettings.Printer = dialog.PrinterSettings.PrinterName;
                }
            }
            Write("Print", "Принтер: " + (string.IsNullOrEmpty(PrintSettings.Printer) ? "(по умолчанию)" : PrintSettings.Printer) + Environment.NewLine, Render());
        }

        public bool Design(bool modal)
        {
            var form = new DesignForm(fileName, template.ToString());
            if (modal)
                using (form) form.ShowDialog();
            else
                form.Show();
            return true;
        }

        public void Dispose()
        {
            data.Clear();
            parameters.Clear();
        }

        private string Title => Path.GetFileNameWithoutExtension(fileName.Replace('\\', '/'));

        private void Write(string action, string header, string text)
        {
            string folder = Interactive ? Path.Combine(Path.GetTempPath(), "FastReport") : OutFolder;
            Directory.CreateDirectory(folder);
            string name = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") + "-" + Interlocked.Increment(ref fileCounter) + "-" + action + "-" + Title + ".txt";
            File.WriteAllText(Path.Combine(folder, name), "Шаблон: " + fileName + Environment.NewLine + header + Environment.NewLine + text, Encoding.UTF8);
        }

        private string Render()
        {
            if (template == null) throw new InvalidOperationException("Шаблон отчета не загружен (Report.Load).");
            var text = new StringBuilder();
            var currentRows = new Dictionary<string, DataRow>();
            totals.Clear();
            foreach (var total in Totals()) totals[(string)total.Attribute("Name")] = 0;
            foreach (var page in template.Root.Elements("ReportPage"))
                foreach (var band in page.Elements().Where(IsBand))
                    RenderBand(band, currentRows, text);
            text.AppendLine().AppendLine("---- Параметры ----");
            foreach (var parameter in parameters) text.AppendLine(parameter.Key + " = " + Format(parameter.Value, null));
            text.AppendLine("---- Данные ----");
            foreach (var table in data) text.AppendLine(table.Key + ": строк " + table.Value.Rows.Count);
            return text.ToString();
        }

        private static bool IsBand(XElement element) => element.Name.LocalName.EndsWith("Band");

        private void RenderBand(XElement band, Dictionary<string, DataRow> currentRows, StringBuilder text)
        {
            string source = (string)band.Attribute("DataSource");
            if (band.Name.LocalName != "DataBand" || source == null)
            {
                RenderObjects(band, currentRows, text);
                foreach (var child in band.Elements().Where(IsBand)) RenderBand(child, currentRows, text);
                return;
            }
            foreach (var header in band.Elements("DataHeaderBand")) RenderBand(header, currentRows, text);
            foreach (var row in Rows(source, currentRows))
            {
                currentRows[source] = row;
                foreach (var total in Totals().Where(t => (string)t.Attribute("Evaluator") == (string)band.Attribute("Name")))
                    totals[(string)total.Attribute("Name")] += Sum((string)total.Attribute("Expression"), currentRows) ?? 0;
                RenderObjects(band, currentRows, text);
                foreach (var child in band.Elements().Where(e => IsBand(e) && e.Name.LocalName != "DataHeaderBand" && e.Name.LocalName != "DataFooterBand"))
                    RenderBand(child, currentRows, text);
            }
            currentRows.Remove(source);
            foreach (var footer in band.Elements("DataFooterBand")) RenderBand(footer, currentRows, text);
        }

        private IEnumerable<DataRow> Rows(string source, Dictionary<string, DataRow> currentRows)
        {
            if (!data.TryGetValue(source, out DataTable table)) return Enumerable.Empty<DataRow>();
            var relation = template.Root.Element("Dictionary")?.Elements("Relation").FirstOrDefault(r =>
                (string)r.Attribute("ChildDataSource") == source && currentRows.ContainsKey((string)r.Attribute("ParentDataSource") ?? ""));
            if (relation == null) return table.Rows.Cast<DataRow>();
            DataRow parent = currentRows[(string)relation.Attribute("ParentDataSource")];
            string parentColumn = (string)relation.Attribute("ParentColumns"), childColumn = (string)relation.Attribute("ChildColumns");
            return table.Rows.Cast<DataRow>().Where(r => Format(r[childColumn], null) == Format(parent[parentColumn], null));
        }

        private void RenderObjects(XElement band, Dictionary<string, DataRow> currentRows, StringBuilder text)
        {
            foreach (var line in band.Elements("TextObject").GroupBy(o => Number(o, "Top")).OrderBy(g => g.Key))
                text.AppendLine(string.Join("  ", line.OrderBy(o => Number(o, "Left")).Select(o => Fill(o, currentRows))));
        }

        private static float Number(XElement element, string attribute) =>
            float.TryParse((string)element.Attribute(attribute), NumberStyles.Float, CultureInfo.InvariantCulture, out float value) ? value : 0;

        private string Fill(XElement textObject, Dictionary<string, DataRow> currentRows)
        {
            string format = null;
            switch ((string)textObject.Attribute("Format"))
            {
                case "Number": format = "N" + ((string)textObject.Attribute("Format.DecimalDigits") ?? "2"); break;
                case "Date": format = "d"; break;
            }
            return Regex.Replace((string)textObject.Attribute("Text") ?? "", @"\[((?:[^\[\]]|\[[^\[\]]*\])+)\]", m =>
            {
                string name = m.Groups[1].Value.Trim();
                if (name.Contains("[")) return Sum(name, currentRows) is decimal sum ? Format(sum, format) : m.Value;
                if (Lookup(name, currentRows, out object value)) return Format(value, format);
                // A parameter the template declares but the program did not set prints empty; anything else stays as written.
                bool declared = template.Root.Element("Dictionary")?.Elements("Parameter").Any(p => (string)p.Attribute("Name") == name) == true;
                return declared ? "" : m.Value;
            });
        }

        private IEnumerable<XElement> Totals() => template.Root.Element("Dictionary")?.Elements("Total") ?? Enumerable.Empty<XElement>();

        // A parameter, a total or a column of the current row of its table.
        private bool Lookup(string name, Dictionary<string, DataRow> currentRows, out object value)
        {
            if (parameters.TryGetValue(name, out value)) return true;
            if (totals.TryGetValue(name, out decimal total)) { value = total; return true; }
            int dot = name.IndexOf('.');
            if (dot <= 0 || !currentRows.TryGetValue(name.Substring(0, dot), out DataRow row) || !row.Table.Columns.Contains(name.Substring(dot + 1))) return false;
            value = row[name.Substring(dot + 1)];
            return true;
        }

        // "[a] - [b] + [c]": the bracketed terms added up with their signs; null when the expression is anything else.
        private decimal? Sum(string expression, Dictionary<string, DataRow> currentRows)
        {
            var terms = Regex.Matches(expression, @"\s*([+-]?)\s*\[([^\[\]]+)\]\s*").Cast<Match>().ToList();
            if (terms.Sum(t => t.Length) != expression.Length) return null;
            decimal sum = 0;
            foreach (var term in terms)
            {
                if (!Lookup(term.Groups[2].Value.Trim(), currentRows, out object value)) return null;
                sum += (term.Groups[1].Value == "-" ? -1 : 1) * Convert.ToDecimal(value is DBNull ? null : value, CultureInfo.CurrentCulture);
            }
            return sum;
        }

        private static string Format(object value, string format)
        {
            if (value == null || value is DBNull) return "";
            if (format != null && value is IFormattable formattable && (format == "d") == (value is DateTime))
                return formattable.ToString(format, CultureInfo.CurrentCulture);
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        private class PreviewForm : Form
        {
            public PreviewForm(Report report, string title, string text)
            {
                Text = "Предварительный просмотр - " + title;
                Size = new Size(800, 600);
                StartPosition = FormStartPosition.CenterScreen;
                ShowInTaskbar = EnvironmentSettings.Preview.ShowInTaskbar;
                Controls.Add(new TextBox
                {
                    Multiline = true, ReadOnly = true, WordWrap = false, ScrollBars = ScrollBars.Both, Dock = DockStyle.Fill,
                    Font = new Font(FontFamily.GenericMonospace, 10), Text = text.Replace("\r\n", "\n").Replace("\n", "\r\n")
                });
                var bar = new FlowLayoutPanel { Dock = DockStyle.Top, AutoSize = true };
                var buttons = EnvironmentSettings.Preview.Buttons;
                if (buttons.HasFlag(PreviewButtons.Print))
                    bar.Controls.Add(NewButton("Печать", () => report.Print()));
                if (buttons.HasFlag(PreviewButtons.Save))
                    bar.Controls.Add(NewButton("Сохранить", () =>
                    {
                        using (var dialog = new SaveFileDialog { Filter = "Текст (*.txt)|*.txt", FileName = title + ".txt" })
                            if (dialog.ShowDialog(this) == DialogResult.OK) File.WriteAllText(dialog.FileName, text, Encoding.UTF8);
                    }));
                // PageSetup: a text rendering has no page layout to set up, so it offers no button.
                Controls.Add(bar);
            }
        }

        private class DesignForm : Form
        {
            public DesignForm(string fileName, string xml)
            {
                Text = "Шаблон - " + fileName;
                Size = new Size(900, 650);
                var editor = new TextBox
                {
                    Multiline = true, WordWrap = false, ScrollBars = ScrollBars.Both, Dock = DockStyle.Fill, AcceptsTab = true,
                    Font = new Font(FontFamily.GenericMonospace, 10), Text = xml.Replace("\r\n", "\n").Replace("\n", "\r\n")
                };
                Controls.Add(editor);
                var bar = new FlowLayoutPanel { Dock = DockStyle.Top, AutoSize = true };
                bar.Controls.Add(NewButton("Сохранить", () => File.WriteAllText(fileName, editor.Text, Encoding.UTF8)));
                Controls.Add(bar);
            }
        }

        private static Button NewButton(string text, Action click)
        {
            var button = new Button { Text = text, AutoSize = true };
            button.Click += (s, e) => click();
            return button;
        }
    }

    public class PrintSettings
    {
        /// <summary>The printer's name; empty is the default printer.</summary>
        public string Printer { get; set; } = "";
        /// <summary>Whether Print first asks for the printer.</summary>
        public bool ShowDialog { get; set; } = true;
    }
}
