/*
 * Wraps the bundled 7za.exe console tool to pack a folder's contents into a ZIP or 7z archive and
 * to unpack an archive into a folder. Both public methods build a 7-Zip command line and add a
 * password switch only when one is given. They pass that line to Execute7ZipCommand, which runs
 * the tool, collects its output and reports success only on exit code zero. On failure they log
 * that output and throw a generic exception. The tool's path is resolved once and cached in a
 * static field.
 */
using Tellavel.Core.Config;
using Tellavel.Helpers.Logging;
using System;
using System.Diagnostics;
using System.IO;
using System.Text;

namespace Tellavel.Helpers.FileSystem
{
    /// <summary>
    /// Упрощённый класс для создания и распаковки ZIP и 7z архивов с использованием встроенной 7za.exe.
    /// </summary>
    public static class Archive_7z_Helper
    {
        /// <summary>
        /// The tool's redirected stdout and stderr are decoded with code page 866, the OEM Cyrillic
        /// console encoding, so that its messages are readable.
        /// </summary>
        private static readonly Encoding ConsoleEncoding = Encoding.GetEncoding(866);
        private static string _7zPath;
        public enum ArchiveType { Zip, SevenZip }
        /// <summary>
        /// Each value is passed as a number to the -mx switch, so 0 stores files without
        /// compression and 9 gives the strongest compression.
        /// </summary>
        public enum CompressionLevel
        {
            None = 0,    // Без сжатия
            Fastest = 1, // Максимальная скорость, низкая компрессия
            Fast = 3,    // Быстрая компрессия
            Normal = 5,  // Баланс скорость/размер
            Maximum = 7, // Хорошее сжатие, медленнее
            Ultra = 9    // Максимальное сжатие, очень медленно
        }

        /// <summary>
        /// Определяет путь к 7za.exe
        /// </summary>
        /// <returns></returns>
        /// <exception cref="FileNotFoundException"></exception>
        private static string Get7zPath()
        {
            // The field is assigned before the existence check, so only the first call looks at
            // the disk and can throw.
            if (_7zPath != null)
                return _7zPath;

            _7zPath = Path.Combine(ApplicationInfo.GetInstance().Paths.ApplicationPath, "7za.exe");
            if (!File.Exists(_7zPath))
            {
                LogHelper.WriteError(null, "7za.exe не найден по пути " + _7zPath);
                throw new FileNotFoundException("7za.exe not found", _7zPath);
            }
            return _7zPath;
        }

        /// <summary>
        /// Wraps a value in quotes under the Windows argument rules: backslashes before a quote are
        /// doubled and the quote is escaped, and trailing backslashes are doubled. For a\"b the
        /// result is "a\\\"b", and for c\ it is "c\\".
        /// </summary>
        private static string QuoteArgument(string value)
        {
            var quoted = new StringBuilder("\"");
            int backslashes = 0;
            foreach (char ch in value)
            {
                if (ch == '\\')
                {
                    backslashes++;
                    continue;
                }
                if (ch == '"')
                    quoted.Append('\\', backslashes * 2 + 1);
                else
                    quoted.Append('\\', backslashes);
                backslashes = 0;
                quoted.Append(ch);
            }
            quoted.Append('\\', backslashes * 2);
            quoted.Append('"');
            return quoted.ToString();
        }

        /// <summary>
        /// Any exception is caught and returned as a failure, including FileNotFoundException from
        /// Get7zPath, so callers see only false plus the message text.
        /// </summary>
        private static (bool success, string output) Execute7ZipCommand(string arguments)
        {
            using (var process = new Process())
            {
                StringBuilder output = new StringBuilder();
                try
                {
                    process.StartInfo.FileName = Get7zPath();
                    process.StartInfo.CreateNoWindow = true;
                    process.StartInfo.UseShellExecute = false;
                    process.StartInfo.RedirectStandardOutput = true;
                    process.StartInfo.RedirectStandardError = true;
                    process.StartInfo.StandardOutputEncoding = ConsoleEncoding;
                    process.StartInfo.StandardErrorEncoding = ConsoleEncoding;
                    process.StartInfo.Arguments = arguments;

                    // Both streams feed the same builder, so the returned text interleaves normal
                    // output and errors.
                    process.OutputDataReceived += (sender, e) =>
                    {
                        if (e.Data != null)
                            output.AppendLine(e.Data);
                    };
                    process.ErrorDataReceived += (sender, e) =>
                    {
                        if (e.Data != null)
                            output.AppendLine(e.Data);
                    };

                    process.Start();
                    // Reading both streams asynchronously keeps the child from blocking on a full
                    // pipe while WaitForExit waits for it to end.
                    process.BeginOutputReadLine();
                    process.BeginErrorReadLine();
                    process.WaitForExit();

                    // Any nonzero exit code counts as failure, including 7-Zip's warning code 1.
                    return (process.ExitCode == 0, output.ToString());
                }
                catch (Exception ex)
                {
                    output.AppendLine("Исключение при выполнении команды: " + ex.Message);
                    return (false, output.ToString());
                }
            }
        }
        /// <summary>
        /// Создаёт архив из содержимого папки.
        /// </summary>
        /// <param name="archivePath">Путь к создаваемому архиву.</param>
        /// <param name="sourcePath">Исходная папка.</param>
        /// <param name="password">Пароль для архива.</param>
        /// <param name="archiveType">Тип архива (Zip или SevenZip).</param>
        /// <param name="compressionLevel">Уровень сжатия.</param>
        public static void CreateArchive(string archivePath, string sourcePath, string password = null, ArchiveType archiveType = ArchiveType.Zip, CompressionLevel compressionLevel = CompressionLevel.Fast)
        {
            string typeArg = archiveType == ArchiveType.Zip ? "zip" : "7z";
            // Appending the * wildcard archives the folder's contents rather than the folder
            // itself, so C:\data becomes C:\data\*.
            string source = Path.Combine(sourcePath, "*");

            // a adds files, -mmt enables multithreading, -t picks the format, and -y answers yes
            // to every prompt.
            string args = $"a -mmt -t{typeArg} -mx={(int)compressionLevel} \"{archivePath}\" \"{source}\" -y";
            LogHelper.Debug($"Создание архива. Источник: {sourcePath}; архив: {archivePath}; тип: {archiveType}; уровень сжатия: {compressionLevel}");
            if (!string.IsNullOrEmpty(password))
            {
                args += " -p" + QuoteArgument(password);
                // For 7z archives no method is named, so the tool's default encryption applies,
                // while ZIP gets AES-256 set explicitly.
                if (archiveType == ArchiveType.Zip)
                    args += " -mem=AES256";
            }

            var (success, output) = Execute7ZipCommand(args);
            if (!success)
            {
                LogHelper.Debug("Вывод 7-Zip:\n" + output);
                throw new Exception($"Ошибка при создании {typeArg.ToUpper()} архива.");
            }
        }

        /// <summary>
        /// Распаковывает архив.
        /// </summary>
        /// <param name="archivePath">Путь к архиву.</param>
        /// <param name="extractPath">Папка, куда распаковать.</param>
        /// <param name="password">Пароль, если архив защищён.</param>
        public static void ExtractArchive(string archivePath, string extractPath, string password = null)
        {
            LogHelper.Debug("Распаковка архива. Архив: " + archivePath + "; путь назначения: " + extractPath);
            // x keeps the archive's folder structure, -o must directly precede the target path
            // with no space, and -y overwrites existing files without asking.
            var args = $"x -mmt \"{archivePath}\" -o\"{extractPath}\" -y";

            if (!string.IsNullOrEmpty(password))
                args += " -p" + QuoteArgument(password);

            var (success, output) = Execute7ZipCommand(args);
            if (!success)
            {
                LogHelper.Debug("Вывод 7-Zip:\n" + output);
                throw new Exception("Ошибка при распаковке архива.");
            }
        }
    }
}
