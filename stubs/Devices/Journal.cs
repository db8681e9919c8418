// Stand-in helper for the device stand-ins of this folder (no outside counterpart): where the devices
// write their journals and keep the state a real device keeps in its own memory (shift, open receipt,
// cash in the drawer, counters).
// Folder: the environment variable DEVICES_JOURNAL_DIR; if it is not set, the folder "devices" inside
// the program's data folder (Funcs.Paths.AppDataPath of Market.exe); if that can't be used, the folder
// "devices" beside the program.
// Files: <device>.journal.txt (every document, appended, UTF-8) and <device>.state.xml.
using System;
using System.IO;
using System.Text;
using System.Xml.Serialization;

namespace DeviceStubs
{
    public static class Journal
    {
        private static readonly object sync = new object();

        public static string Folder
        {
            get
            {
                string dir = Environment.GetEnvironmentVariable("DEVICES_JOURNAL_DIR");
                if (string.IsNullOrEmpty(dir))
                {
                    string data = ProgramDataFolder();
                    dir = TryCreate(data == null ? null : Path.Combine(data, "devices"))
                          ?? Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "devices");
                }
                Directory.CreateDirectory(dir);
                return dir;
            }
        }

        private static string TryCreate(string dir)
        {
            if (dir == null) return null;
            try { Directory.CreateDirectory(dir); return dir; }
            catch (Exception) { return null; }
        }

        /// <summary>Funcs.Paths.AppDataPath of the running program, or null.</summary>
        private static string ProgramDataFolder()
        {
            try
            {
                var asm = System.Reflection.Assembly.GetEntryAssembly();
                var paths = asm == null ? null : asm.GetType("RenviZo.Funcs+Paths");
                var prop = paths == null ? null : paths.GetProperty("AppDataPath");
                return prop == null ? null : prop.GetValue(null, null) as string;
            }
            catch (Exception) { return null; }
        }

        public static string JournalFile(string device) { return Path.Combine(Folder, device + ".journal.txt"); }
        public static string StateFile(string device) { return Path.Combine(Folder, device + ".state.xml"); }

        /// <summary>When the state file was last written; a change made from outside makes the device reload it.</summary>
        public static DateTime StateStamp(string device)
        {
            string file = StateFile(device);
            return File.Exists(file) ? File.GetLastWriteTimeUtc(file) : DateTime.MinValue;
        }

        /// <summary>Appends one document (or one printed line) to the device's journal.</summary>
        public static void Write(string device, string text)
        {
            lock (sync)
            {
                File.AppendAllText(JournalFile(device), text + Environment.NewLine, new UTF8Encoding(false));
            }
        }

        public static T Load<T>(string device) where T : new()
        {
            lock (sync)
            {
                string file = StateFile(device);
                if (!File.Exists(file)) return new T();
                try
                {
                    using (var s = File.OpenRead(file)) return (T)new XmlSerializer(typeof(T)).Deserialize(s);
                }
                catch (InvalidOperationException) { return new T(); }
            }
        }

        public static void Save<T>(string device, T state)
        {
            lock (sync)
            {
                string file = StateFile(device);
                using (var s = File.Create(file)) new XmlSerializer(typeof(T)).Serialize(s, state);
            }
        }

        public static string Money(decimal v) { return v.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture); }
        public static string Qty(decimal v) { return v.ToString("0.###", System.Globalization.CultureInfo.InvariantCulture); }
        public static string Now() { return DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss"); }
    }
}
