using System;
using System.IO;
using GalneRen.Generic;
using GalneRen.Payroll;
using Xunit;

namespace GalneRen.Tests
{
    public class GenericTests
    {
        [Fact]
        public void TaxYearDatesFollowTheSixthOfApril()
        {
            clsDate objDate = new clsDate();

            Assert.Equal(new DateTime(2017, 4, 6), clsConstTaxYear.clsDates.dtmTaxYearStart);
            Assert.Equal(new DateTime(2018, 4, 5), clsConstTaxYear.clsDates.dtmTaxYearEnd);
            Assert.Equal(1, objDate.GetTaxWeekNumberFromDate(new DateTime(2017, 4, 12)));
            Assert.Equal(2, objDate.GetTaxWeekNumberFromDate(new DateTime(2017, 4, 13)));
            Assert.Equal("1718", objDate.GetTaxYearFromDate(new DateTime(2018, 4, 5)));
            Assert.Equal("1819", objDate.GetTaxYearFromDate(new DateTime(2018, 4, 6)));
            Assert.Equal("Jan", clsDate.GetMonthAbbreviationFromTaxMonthNumber(10));
            Assert.True(clsDate.IsDateWithinCurrentTaxYear(new DateTime(2018, 4, 5)));
            Assert.False(clsDate.IsDateWithinCurrentTaxYear(new DateTime(2018, 4, 6)));
        }

        [Fact]
        public void NestBasicAuthenticationIsBase64OfUserColonPassword()
        {
            string strEncoded = clsEncryption.EncodeUsernamePassword("nestuser", "p@ss:word");
            string strUsername = "";
            string strPassword = "";

            Assert.Equal("bmVzdHVzZXI6cEBzczp3b3Jk", strEncoded);
            Assert.True(clsEncryption.DecodeUsernamePassword(strEncoded, ref strUsername, ref strPassword));
            Assert.Equal("nestuser", strUsername);
            Assert.Equal("p@ss:word", strPassword);
            Assert.Matches("^[A-Za-z0-9]{8}$", clsEncryption.GenerateSimplePasword(8));
        }

        [Fact]
        public void IniParserReadsASettingAndGivesNullForAMissingKey()
        {
            string strPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".ini");
            File.WriteAllText(strPath, "; settings\n[Database]\nMode = Test\nPortalEndpoint=https://localhost/api\n[Other]\nMode=Live\n");
            try
            {
                IniParser objParser = new IniParser(strPath);

                Assert.Equal("Test", objParser.GetSetting("database", "MODE"));
                Assert.Equal("https://localhost/api", objParser.GetSetting("Database", "PortalEndpoint"));
                Assert.Null(objParser.GetSetting("Database", "Server"));
            }
            finally
            {
                File.Delete(strPath);
            }
        }
    }
}
