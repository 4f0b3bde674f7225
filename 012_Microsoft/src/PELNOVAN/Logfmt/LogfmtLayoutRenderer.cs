/*
 * Renders each NLog event as one logfmt line in a fixed order: time, level, optional pid and
 * thread, logger, msg, every key in the logical diagnostic context, then ex when an exception is
 * attached. Append drives that order, and the helpers write name=value pairs into the one shared
 * builder. Quoted values pass through AppendEscapedValue so that quotes and line breaks inside
 * them cannot end the quoting or the line.
 */
using NLog;
using NLog.LayoutRenderers;
using PELNOVAN.Ext.Util;
using System;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Text;

namespace PELNOVAN.Logfmt
{
    [LayoutRenderer("logfmt")]
    public class LogfmtLayoutRenderer : LayoutRenderer
    {
        /// <summary>
        /// AppendLevel indexes this array by LogLevel.Ordinal, so each level's position in
        /// AllLevels has to equal its ordinal.
        /// </summary>
        private static readonly string[] _logLevelNames = LogLevel.AllLevels.Select(l => l.Name.ToLower()).ToArray();
        /// <summary>
        /// Read once when the type initializes, so every event reuses the same string.
        /// </summary>
        private static readonly string _processId = Process.GetCurrentProcess().Id.ToString();

        public LogfmtLayoutRenderer() { }

        public bool Pid { get; set; }

        public bool Thread { get; set; } = true;

        /// <summary>
        /// Each field but msg is followed by a space, and the scope and ex fields write their own
        /// leading space, so a line never ends in a space, e.g. level=info thread=5 logger="App"
        /// msg="hi".
        /// </summary>
        protected override void Append(StringBuilder builder, LogEventInfo logEvent)
        {
            AppendTime(builder, logEvent.TimeStamp);
            builder.Append(' ');
            AppendLevel(builder, logEvent.Level);
            builder.Append(' ');

            if (Pid) {
                AppendProcessId(builder);
                builder.Append(' ');
            }

            if (Thread) {
                AppendThreadId(builder);
                builder.Append(' ');
            }

            AppendField(builder, "logger", logEvent.LoggerName);
            builder.Append(' ');

            AppendField(builder, "msg", logEvent.FormattedMessage);

            AppendScopeProperties(builder);

            if (logEvent.Exception != null) {
                builder.Append(' ');
                AppendField(builder, "ex", ExceptionFormatter.GetString(logEvent.Exception));
            }
        }

        private static void AppendScopeProperties(StringBuilder builder)
        {
            foreach (var key in MappedDiagnosticsLogicalContext.GetNames())
            {
                builder.Append(' ');
                var objValue = MappedDiagnosticsLogicalContext.GetObject(key);
                // The ?? "" fallback keeps AppendEscapedValue from receiving a null string, which
                // it would dereference.
                AppendField(builder, key, Convert.ToString(objValue, CultureInfo.InvariantCulture) ?? "");
            }
        }

        private static void AppendTime(StringBuilder builder, DateTime timestamp)
        {
            builder.Append("time=\"");
            // Time is quoted. The K specifier adds the offset for local times, Z for UTC, and
            // nothing for unspecified kinds.
            builder.Append(timestamp.ToString("yyyy-MM-ddTHH:mm:ss.fffK"));
            builder.Append('"');
        }

        private static void AppendLevel(StringBuilder builder, LogLevel level)
        {
            builder.Append("level=");
            builder.Append(_logLevelNames[level.Ordinal]);
        }

        private static void AppendThreadId(StringBuilder builder)
        {
            builder.Append("thread=");
            builder.Append(System.Threading.Thread.CurrentThread.ManagedThreadId);
        }

        private static void AppendProcessId(StringBuilder builder)
        {
            builder.Append("pid=");
            builder.Append(_processId);
        }

        private static void AppendField(StringBuilder builder, string name, string value)
        {
            builder.Append(name);
            builder.Append("=\"");
            AppendEscapedValue(builder, value);
            builder.Append('\"');
        }

        /// <summary>
        /// Copies runs of unescaped characters in chunks and writes an escape sequence in place of
        /// each special character. For a"b, the quote at i=1 flushes "a", sets lastCopiedIndex to 2
        /// and appends \", and the tail then adds "b", giving a\"b. An empty value appends nothing,
        /// and value must not be null.
        /// </summary>
        public static void AppendEscapedValue(StringBuilder builder, string value)
        {
            var lastCopiedIndex = 0;
            for (var i = 0; i < value.Length; ++i) {
                var c = value[i];
                string escapedChar;

                switch (c) {
                    case '\\': escapedChar = "\\\\"; break;
                    case '"': escapedChar = "\\\""; break;
                    case '\r': escapedChar = "\\r"; break;
                    case '\n': escapedChar = "\\n"; break;
                    default: continue;
                }

                builder.Append(value, lastCopiedIndex, i - lastCopiedIndex);
                lastCopiedIndex = i + 1;

                builder.Append(escapedChar);
            }

            // Flushes the run after the last escaped character, or the whole value if nothing was
            // escaped.
            if (value.Length != lastCopiedIndex) {
                builder.Append(value, lastCopiedIndex, value.Length - lastCopiedIndex);
            }
        }
    }
}
