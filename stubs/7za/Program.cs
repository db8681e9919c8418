// Stand-in for 7-Zip's console archiver 7za.exe (the Windows build the program ships beside Market.exe).
// It runs Debian's p7zip-full 7za (/usr/bin/7za) with the same command, its Windows paths turned into Linux
// ones: '\' becomes '/' in file arguments, in the -o/-w folders and inside an @list file (CRLF lines);
// switches such as -p<password> pass unchanged. Its exit code is 7za's.
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;

static class Program
{
    static int Main(string[] args)
    {
        string listCopy = null;
        var converted = args.Select(a =>
        {
            if (a.StartsWith("-o") || a.StartsWith("-w")) return a.Substring(0, 2) + UnixPath(a.Substring(2));
            if (a.StartsWith("-")) return a;
            if (a.StartsWith("@"))
            {
                listCopy = Path.GetTempFileName();
                File.WriteAllLines(listCopy, File.ReadAllLines(UnixPath(a.Substring(1))).Where(l => l.Trim().Length > 0).Select(UnixPath));
                return "@" + listCopy;
            }
            return UnixPath(a);
        }).ToArray();
        var psi = new ProcessStartInfo("/usr/bin/7za",
                                       string.Join(" ", converted.Select(Quote)))
        { UseShellExecute = false };
        try
        {
            using (var p = Process.Start(psi))
            {
                p.WaitForExit();
                return p.ExitCode;
            }
        }
        finally
        {
            if (listCopy != null) File.Delete(listCopy);
        }
    }

    static string UnixPath(string s) => s.Replace('\\', '/');

    // Mono splits ProcessStartInfo.Arguments like a POSIX shell: inside double quotes a backslash escapes \ " $ `.
    static string Quote(string s) =>
        "\"" + string.Concat(s.Select(c => "\\\"$`".IndexOf(c) >= 0 ? "\\" + c : c.ToString())) + "\"";
}
