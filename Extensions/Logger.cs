using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Text;

namespace Extensions
{
    /// <summary>
    /// Levels of a log entry, from the most detailed. TraceAll is used with Logger.write to take
    /// every held-back entry.
    /// </summary>
    public enum LoggerLevel
    {
        TraceAll = 0,
        Trace = 1,
        Debug = 2,
        Info = 3,
        Warn = 4,
        Error = 5
    }

    /// <summary>
    /// One entry of Logger.Buffer. Level is the LoggerLevel as a number, or 99 for a message
    /// written with Logger.write(text).
    /// </summary>
    public class LoggerBuff
    {
        public int level { get; set; }
        public string value { get; set; } = string.Empty;
    }

    /// <summary>
    /// Where a Logger writes. The file is LocalApplicationData\program\Log\subdir\program_yyyyMMdd.log,
    /// program being the name of the entry assembly.
    /// </summary>
    public class LoggerConfig
    {
        private readonly string program;
        private readonly string folder;

        public LoggerConfig() : this("")
        {
        }

        /// <summary>
        /// subdir may have leading and trailing backslashes, as "\WincogeWS\".
        /// </summary>
        public LoggerConfig(string subdir)
        {
            Assembly entry = Assembly.GetEntryAssembly();
            program = entry != null ? entry.GetName().Name : "Extensions";
            folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), program, "Log");
            foreach (string part in (subdir ?? "").Split(new[] { '\\', '/' }, StringSplitOptions.RemoveEmptyEntries))
            {
                folder = Path.Combine(folder, part);
            }
            sitepath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('\\', '/');
        }

        /// <summary>
        /// The folder of the program, without a trailing separator.
        /// </summary>
        public string sitepath { get; set; }

        /// <summary>
        /// The version of the program, written on every line.
        /// </summary>
        public string versionPUB { get; set; } = string.Empty;

        /// <summary>
        /// The log file of today.
        /// </summary>
        public string loggerFile
        {
            get { return Path.Combine(folder, program + "_" + DateTime.Today.ToString("yyyyMMdd") + ".log"); }
        }
    }

    /// <summary>
    /// Writes one line per entry to configuration.loggerFile. Entries below LogLevel are not
    /// written at once: they stay in Buffer until write(level) writes them. With BufferTrack every
    /// entry is also kept in Buffer, so a caller can read or send what happened since the start.
    /// </summary>
    public class Logger
    {
        private static readonly object sync = new object();

        public Logger() : this(new LoggerConfig())
        {
        }

        public Logger(LoggerConfig config)
        {
            configuration = config;
        }

        public LoggerConfig configuration { get; }

        /// <summary>
        /// The lowest level written to the file at once.
        /// </summary>
        public LoggerLevel LogLevel { get; set; } = LoggerLevel.Debug;

        public bool BufferTrack { get; set; } = true;

        public List<LoggerBuff> Buffer { get; } = new List<LoggerBuff>();

        public void Trace(string msg, string code = "")
        {
            Add((int)LoggerLevel.Trace, "TRACE", msg, code);
        }

        public void Debug(string msg, string code = "")
        {
            Add((int)LoggerLevel.Debug, "DEBUG", msg, code);
        }

        public void Info(string msg, string code = "")
        {
            Add((int)LoggerLevel.Info, "INFO", msg, code);
        }

        public void Warn(string msg, string code = "")
        {
            Add((int)LoggerLevel.Warn, "WARN", msg, code);
        }

        public void Error(string msg)
        {
            Add((int)LoggerLevel.Error, "ERROR", msg, "");
        }

        public void Error(Exception ex, string msg = "")
        {
            Add((int)LoggerLevel.Error, "ERROR", (string.IsNullOrEmpty(msg) ? "" : msg + " ") + ex, "");
        }

        /// <summary>
        /// A message of the program itself: always written, kept in Buffer at level 99.
        /// </summary>
        public void write(string msg)
        {
            Add(99, "MSG", msg, "");
        }

        /// <summary>
        /// Writes the held-back entries (below LogLevel) of the given level and above, and drops
        /// them from Buffer.
        /// </summary>
        public void write(LoggerLevel level)
        {
            lock (sync)
            {
                List<LoggerBuff> held = Buffer.FindAll(x => x.level >= (int)level && x.level < (int)LogLevel);
                if (held.Count == 0) return;
                StringBuilder sb = new StringBuilder();
                foreach (LoggerBuff b in held) sb.AppendLine(b.value);
                Append(sb.ToString());
                Buffer.RemoveAll(x => held.Contains(x));
            }
        }

        public void BufferClearEnd()
        {
            lock (sync)
            {
                Buffer.Clear();
            }
        }

        private void Add(int level, string name, string msg, string code)
        {
            string line = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") + " " + name + " " + configuration.versionPUB +
                (string.IsNullOrEmpty(code) ? "" : " [" + code + "]") + " " + msg;
            lock (sync)
            {
                if (BufferTrack) Buffer.Add(new LoggerBuff() { level = level, value = line });
                if (level >= (int)LogLevel) Append(line + Environment.NewLine);
            }
        }

        /// <summary>
        /// A log that cannot be written never stops the program.
        /// </summary>
        private void Append(string text)
        {
            try
            {
                string file = configuration.loggerFile;
                Directory.CreateDirectory(Path.GetDirectoryName(file));
                File.AppendAllText(file, text, Encoding.UTF8);
            }
            catch (Exception)
            {
            }
        }
    }
}
