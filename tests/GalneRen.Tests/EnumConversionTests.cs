using System;
using GalneRen.Payroll;
using GalneRen.Payroll.Enums;
using GalneRen.Reports.Enums;
using Xunit;
using PayrollConversion = GalneRen.Payroll.EnumConversion.clsEnumConversion;
using ReportsConversion = GalneRen.Reports.EnumConversion.clsEnumConversion;

namespace GalneRen.Tests
{
    public class EnumConversionTests
    {
        [Fact]
        public void PayFrequencyTextConvertsBothWays()
        {
            clsPayFrequency objPayFrequency = new clsPayFrequency();

            foreach (PayFrequency enmPayFrequency in new[] { PayFrequency.PayFrequencyMonthly, PayFrequency.PayFrequencyWeekly,
                PayFrequency.PayFrequency2Weekly, PayFrequency.PayFrequency4Weekly, PayFrequency.PayFrequencyQuarterly,
                PayFrequency.PayFrequencyHalfYearly, PayFrequency.PayFrequencyAnnually })
            {
                string strDescription = "";
                PayFrequency enmBack = PayFrequency.PayFrequencyNone;

                Assert.True(objPayFrequency.GetPayFrequencyDescriptionFromEnum(enmPayFrequency, ref strDescription));
                Assert.True(objPayFrequency.GetPayFrequencyEnumFromDescription(strDescription, true, ref enmBack));
                Assert.Equal(enmPayFrequency, enmBack);
            }

            // Without the alternative monthly frequencies every other text reads as Monthly.
            PayFrequency enmQuarterly = PayFrequency.PayFrequencyNone;
            objPayFrequency.GetPayFrequencyEnumFromDescription("Quarterly", false, ref enmQuarterly);
            Assert.Equal(PayFrequency.PayFrequencyMonthly, enmQuarterly);
        }

        [Fact]
        public void NICodeLettersOf1718ReadAsTheirLetters()
        {
            Array arrLetters = PayrollConversion.GetNICodeLettersByTaxYear("1718");

            Assert.Equal(8, arrLetters.Length);
            foreach (NICodeLetter1718 enmLetter in arrLetters)
            {
                Assert.Equal(enmLetter.ToString(), PayrollConversion.GetNICodeLetterFromEnum((NICodeLetter)(int)enmLetter));
            }
            Assert.Throws<ArgumentOutOfRangeException>(() => PayrollConversion.GetNICodeLettersByTaxYear("1617"));
        }

        [Fact]
        public void ReportIdsAndTypesConvertToText()
        {
            ReportsConversion objConversion = new ReportsConversion();
            string strName = "";
            ReportType enmType = ReportType.None;

            Assert.True(objConversion.GetReportNameFromEnum(Report.HMRCP32Report, ref strName));
            Assert.Equal("HMRC P32 Report", strName);

            // The reports without a title leave the name as it was.
            Assert.True(objConversion.GetReportNameFromEnum(Report.ElectronicMailerMonthly, ref strName));
            Assert.Equal("HMRC P32 Report", strName);

            Assert.True(objConversion.GetReportTypeConstantFromEnum(ReportType.All, ref strName));
            Assert.Equal("All ", strName);
            Assert.True(objConversion.GetReportTypeEnumFromConstant(strName, ref enmType));
            Assert.Equal(ReportType.All, enmType);
            Assert.False(objConversion.GetReportTypeEnumFromConstant("All", ref enmType));
        }

        [Fact]
        public void InvoiceMethodDirectDebitConvertsBothWays()
        {
            GalneRen.Invoicing.EnumConversion.clsEnumConversion objConversion = new GalneRen.Invoicing.EnumConversion.clsEnumConversion();
            string strText = "";
            GalneRen.Invoicing.Enums.InvoiceMethod enmBack = GalneRen.Invoicing.Enums.InvoiceMethod.None;

            Assert.True(objConversion.GetInvoiceMethodConstantFromEnum(GalneRen.Invoicing.Enums.InvoiceMethod.DirectDebit, ref strText));
            Assert.True(objConversion.GetInvoiceMethodEnumFromConstant(strText, ref enmBack));
            Assert.Equal(GalneRen.Invoicing.Enums.InvoiceMethod.DirectDebit, enmBack);
        }

        [Fact]
        public void MonthlyAndLongerIncrementsAreCountedInMonths()
        {
            PayrollConversion objConversion = new PayrollConversion();
            int intIncrement = 0;

            Assert.True(objConversion.GetIncrementFromPayFrequencyEnum(PayFrequency.PayFrequencyQuarterly, ref intIncrement));
            Assert.Equal(3, intIncrement);
            Assert.Equal("Month", PayrollConversion.GetIncrementNameFromPayFrequencyEnum(PayFrequency.PayFrequencyQuarterly));
            Assert.Equal("Month", PayrollConversion.GetIncrementNameFromPayFrequencyEnum(PayFrequency.PayFrequencyHalfYearly));
            Assert.Equal("Month", PayrollConversion.GetIncrementNameFromPayFrequencyEnum(PayFrequency.PayFrequencyAnnually));
        }
    }
}
