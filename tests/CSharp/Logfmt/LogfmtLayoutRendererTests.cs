using System;
using NLog;
using NLog.Config;
using NLog.Targets;
using PELNOVAN.Logfmt;
using Xunit;

namespace NORROVIO.Tests.Logfmt
{
    public class LogfmtLayoutRendererTests
    {
        [Fact]
        public void LogLineIsWrittenAsLogfmt()
        {
            var factory = new LogFactory();
            factory.Setup().SetupExtensions(e => e.RegisterAssembly(typeof(LogfmtLayoutRenderer).Assembly));
            var target = new MemoryTarget("mem") { Layout = "${logfmt:pid=true}" };
            var config = new LoggingConfiguration(factory);
            config.AddRuleForAllLevels(target);
            factory.Configuration = config;

            using (ScopeContext.PushProperty("order", 4.5))
                factory.GetLogger("Drive.Calc").Warn(new InvalidOperationException("bad"), "say \"hi\"\r\nnext \\ end");

            var line = Assert.Single(target.Logs);
            Assert.Matches("^time=\"\\d{4}-\\d\\d-\\d\\dT\\d\\d:\\d\\d:\\d\\d\\.\\d{3}[^\"]*\" level=warn pid=\\d+ thread=\\d+ ", line);
            Assert.EndsWith(" logger=\"Drive.Calc\" msg=\"say \\\"hi\\\"\\r\\nnext \\\\ end\" order=\"4.5\" ex=\"InvalidOperationException: bad"
                            + Environment.NewLine.Replace("\r", "\\r").Replace("\n", "\\n") + "\"", line);
        }
    }
}
