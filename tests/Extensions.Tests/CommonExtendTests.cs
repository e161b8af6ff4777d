/*
 * Checks the string, version, decimal, splitting and DataTable helpers, and reading the server
 * name from a SQL Server connection string. Each test feeds a fixed input and compares the exact
 * result.
 */
using System;
using System.Data;
using Database;
using Xunit;

namespace Extensions.Tests
{
    public class CommonExtendTests
    {
        [Fact]
        public void Versions_AlwaysHaveFourParts()
        {
            Assert.Equal("1.2.0.0", new Version(1, 2).ToStringVer());
            Assert.Equal(new Version(5, 1, 0, 12), "5.1.0.12".ToVersion());
            // An empty string still yields a version with all four parts zero.
            Assert.Equal(new Version(0, 0, 0, 0), "".ToVersion());
        }

        /// <summary>
        /// A comma decimal separator with dot thousands or leading zeros, and a plain dot
        /// separator, must all give the same amount.
        /// </summary>
        [Theory]
        [InlineData("000000001234,56", 1234.56)]
        [InlineData("1.234,56", 1234.56)]
        [InlineData("1234.56", 1234.56)]
        [InlineData("", 0)]
        public void ToDecimal_ReadsItalianAndInvariantAmounts(string text, double expected)
        {
            // InlineData cannot hold decimal constants, so the expected value arrives as a double
            // and is cast here.
            Assert.Equal((decimal)expected, text.ToDecimal());
        }

        [Fact]
        public void SplitinTwoWords_KeepsWholeWordsAndGivesTheRest()
        {
            Assert.Equal(new[] { "Mario", "Rossi Srl", "Milano Italia" }, "Mario Rossi Srl Milano Italia".SplitinTwoWords(10));
            // A short input still comes back as three strings, with the unused ones empty.
            Assert.Equal(new[] { "Rossi", "", "" }, "Rossi".SplitinTwoWords(40));
        }

        [Fact]
        public void Split_KeepsEmptyFields_AndParseAccentDoublesApostrophes()
        {
            Assert.Equal(new[] { "a", "", "b" }, CommonExtend.Split("a;;b", ";"));
            Assert.Equal("l''anno", "l'anno".ParseAccent());
        }

        [Fact]
        public void ConvertToList_FillsPropertiesByColumnName()
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("ID", typeof(int));
            dt.Columns.Add("Sezione", typeof(string));
            dt.Columns.Add("Valore", typeof(string));
            // DBNull in Valore checks that a null database value becomes an empty string.
            dt.Rows.Add(7, "General", DBNull.Value);

            Database_INIFILE row = Assert.Single(dt.ConvertToList<Database_INIFILE>());
            Assert.Equal(7, row.ID);
            Assert.Equal("General", row.Sezione);
            Assert.Equal("", row.Valore);
        }

        [Fact]
        public void ServerName_IsTheComputerOfTheDataSource()
        {
            Assert.Equal("SRV01", SQLServer.getServerNameFromConnectionString(@"Data Source=SRV01\SQLEXPRESS;Integrated Security=True"));
            // A dot for the local server resolves to this machine's name, so the expected value
            // depends on where the test runs.
            Assert.Equal(Environment.MachineName, SQLServer.getServerNameFromConnectionString(@"Server=.\SQLEXPRESS;Integrated Security=True"));
        }
    }
}
