/*
 * Exercises the file logger. Each test builds a logger with a fixed published version and deletes
 * its file first, so the checks see only what that test writes. The tests then check which entries
 * reach the file and which stay in the in-memory buffer.
 */
using System;
using System.IO;
using Xunit;

namespace Extensions.Tests
{
    public class LoggerTests
    {
        private static Logger NewLogger()
        {
            Logger logger = new Logger(new LoggerConfig("\\Extensions.Tests\\"));
            // A fixed version makes each expected line predictable, since every entry carries it
            // after the level.
            logger.configuration.versionPUB = "1.2.3.4";
            File.Delete(logger.configuration.loggerFile);
            return logger;
        }

        [Fact]
        public void EntriesGoToTheFile_TraceOnlyWhenWritten()
        {
            Logger logger = NewLogger();
            logger.Info("TalreDor: Partenza programma", "00100");
            logger.Trace("Istanzio il componente ConfrDb");
            string file = logger.configuration.loggerFile;
            Assert.Contains("INFO 1.2.3.4 [00100] TalreDor: Partenza programma", File.ReadAllText(file));
            // Trace entries are held back until write is called with TraceAll, and only then does
            // the line appear.
            Assert.DoesNotContain("Istanzio", File.ReadAllText(file));

            logger.write(LoggerLevel.TraceAll);
            Assert.Contains("TRACE 1.2.3.4 Istanzio il componente ConfrDb", File.ReadAllText(file));
        }

        [Fact]
        public void Buffer_MarksProgramMessagesAt99_AndClearEndEmptiesIt()
        {
            Logger logger = NewLogger();
            logger.Error(new InvalidOperationException("boom"), "");
            logger.write("^Assistenza=Mario;mario@example.it");

            // The error is stored at its enum level, while text starting with a caret is stored at
            // level 99.
            Assert.Equal(new[] { (int)LoggerLevel.Error, 99 }, logger.Buffer.ConvertAll(x => x.level));
            Assert.EndsWith("^Assistenza=Mario;mario@example.it", logger.Buffer[1].value);
            logger.BufferClearEnd();
            Assert.Empty(logger.Buffer);
        }
    }
}
