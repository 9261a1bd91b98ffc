using System;
using System.Collections.Generic;
using System.IO;
using GalneRen.AutoEnrolment.Enums;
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

        [Fact]
        public void TaxYearCodeIsFourDigitsForATaxYearBefore2010()
        {
            Assert.Equal("0708", new clsDate().GetTaxYearFromDate(new DateTime(2007, 6, 1)));
        }

        [Fact]
        public void TaxYearAndBankHolidayDatesDoNotDependOnTheCulture()
        {
            // The dates are static fields, so they are read in a new domain that touches the
            // classes first under a month-first culture.
            AppDomain objDomain = AppDomain.CreateDomain("MonthFirstCulture", null, AppDomain.CurrentDomain.SetupInformation);
            try
            {
                objDomain.DoCallBack(ReadDatesUnderMonthFirstCulture);

                Assert.Equal(new DateTime(2017, 4, 6), (DateTime)objDomain.GetData("TaxYearStart"));
                Assert.Equal(new DateTime(2018, 4, 5), (DateTime)objDomain.GetData("TaxYearEnd"));
                Assert.Equal(new DateTime(2017, 5, 1), (DateTime)objDomain.GetData("EarlyMayBankHoliday"));
            }
            finally
            {
                AppDomain.Unload(objDomain);
            }
        }

        private static void ReadDatesUnderMonthFirstCulture()
        {
            System.Globalization.CultureInfo objCulture = System.Threading.Thread.CurrentThread.CurrentCulture;
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("en-US");
            try
            {
                ReadDates();
            }
            finally
            {
                System.Threading.Thread.CurrentThread.CurrentCulture = objCulture;
            }
        }

        // Not inlined, so that the classes are first read after the culture is set.
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        private static void ReadDates()
        {
            AppDomain.CurrentDomain.SetData("TaxYearStart", clsConstTaxYear.clsDates.dtmTaxYearStart);
            AppDomain.CurrentDomain.SetData("TaxYearEnd", clsConstTaxYear.clsDates.dtmTaxYearEnd);
            AppDomain.CurrentDomain.SetData("EarlyMayBankHoliday", GalneRen.Payroll.Calendar.Constants.BankHoliday.dtmEARLY_MAY_BANK_HOLIDAY);
        }

        [Fact]
        public void PostcodeWithExtraCharactersIsNotValid()
        {
            GalneRen.Payroll.Validate.clsValidate objValidate = new GalneRen.Payroll.Validate.clsValidate();

            Assert.True(objValidate.ValidPostCode("sw1a 1aa"));
            Assert.True(objValidate.ValidPostCode("M1 1AE "));
            Assert.False(objValidate.ValidPostCode("XSW1A 1AA"));
            Assert.False(objValidate.ValidPostCode("SW1A 1AAX"));
        }

        [Fact]
        public void RoundDownToNearestPennyKeepsAWholePennyAmount()
        {
            Assert.Equal(0.29, clsMath.RoundDownToNearestPenny(0.29));
            Assert.Equal(12.34, clsMath.RoundDownToNearestPenny(12.349));
        }

        [Fact]
        public void PensionRatesGiveTheEmployeeTheLargerStatutoryShare()
        {
            GalneRen.Pensions.Functions.clsPension objPension = new GalneRen.Pensions.Functions.clsPension();
            double dblEE = 0;
            double dblER = 0;

            objPension.GetContributionRates(new DateTime(2018, 4, 6), PensionCalculationOperation.Employee, ref dblEE, ref dblER);
            Assert.Equal(new[] { 3.0, 2.0 }, new[] { dblEE, dblER });
            objPension.GetContributionRates(new DateTime(2019, 4, 6), PensionCalculationOperation.Employee, ref dblEE, ref dblER);
            Assert.Equal(new[] { 5.0, 3.0 }, new[] { dblEE, dblER });
            objPension.GetContributionRates(new DateTime(2019, 4, 6), PensionCalculationOperation.BasicRateTaxRelief, ref dblEE, ref dblER);
            Assert.Equal(new[] { 4.0, 3.0 }, new[] { dblEE, dblER });
        }

        [Fact]
        public void VATBandsIncludeTheWholeOfTheirLastDay()
        {
            Assert.Equal(15, clsGeneric.GetVATPercentageByDate(new DateTime(2009, 12, 31, 14, 30, 0)));
            Assert.Equal(17.5, clsGeneric.GetVATPercentageByDate(new DateTime(2011, 1, 3, 9, 0, 0)));
        }

        [Fact]
        public void CompanySettingUpdateIsKeyedOnTheCompany()
        {
            Assert.Equal("Update tblCompany Set [strName] = @NewValue Where [lngWPKCompany] = 7",
                clsString.GetUpdateString("CompanySetting", "strName", "A", 7, "System.String", "lngWPK"));
            // A number, as any value, goes in as the parameter, not into the SQL text.
            Assert.Equal("Update [tblEmployee] Set [lngFKLUTitle] = @NewValue Where [lngWPKEmployee] = 9",
                clsString.GetUpdateString("tblEmployee", "lngFKLUTitle", "3", 9, "System.Int32", "lngWPK"));
        }

        [Fact]
        public void AppendedTextGoesOnItsOwnLine()
        {
            string strDirectory = Guid.NewGuid().ToString();
            List<clsMessage> lsMessage = new List<clsMessage>();
            try
            {
                clsIO.SaveTextFile(strDirectory, "a.csv", "Header", false, ref lsMessage);
                clsIO.SaveTextFile(strDirectory, "a.csv", "Row1", true, ref lsMessage);
                clsIO.SaveTextFile(strDirectory, "a.csv", "Row2", true, ref lsMessage);

                Assert.Equal("Header" + Environment.NewLine + "Row1" + Environment.NewLine + "Row2" + Environment.NewLine,
                    File.ReadAllText(Path.Combine(strDirectory, "a.csv")));
            }
            finally
            {
                Directory.Delete(strDirectory, true);
            }
        }
    }
}
