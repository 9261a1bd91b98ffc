using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using DORVAVO.Lists.StoredProcedure;
using GalneRen.GenderPayGap.Enums;
using TelreNia;
using TelreNia.GenderPayGapData;
using Xunit;

namespace TelreNia.Tests
{
    public class GenderPayGapTests
    {
        private const int intMonthly = 1;

        private static GenderPayGapEmployee Row(int lngPKEmployee, int lngGender, int lngPayWM, double dblBasicPay, double dblBasicHrs,
            double dblBonus = 0, double dblSSP = 0)
        {
            return new GenderPayGapEmployee
            {
                lngPKEmployee = lngPKEmployee, lngGender = lngGender, lngPayWM = lngPayWM, dtmPayDate = new DateTime(2018, 3, 31),
                lngenmPayRecordPayFrequency = intMonthly, lngenmPayHistoryPayFrequency = intMonthly,
                dblBasicPay = dblBasicPay, dblBasicHrs = dblBasicHrs, dblBonus = dblBonus, dblSSP = dblSSP
            };
        }

        // Monthly pay / 4.35 = weekly pay, monthly hours / 4.35 = weekly hours; hourly = weekly pay / weekly hours
        // + bonus / 52.18 / weekly hours.
        //   man 1:   4350 / 174 h                      -> 1000 / 40 h = 25.00
        //   man 2:   3480 / 174 h, bonus 2609          -> 800 / 40 h = 20.00 + 1.25 = 21.25
        //   man 3:   irregular, periods 12, 11, 10, 9 (latest first): the last 3 months average
        //            (4350 + 3480 + 3915) / 3 = 3915 and (174 + 139.2 + 208.8) / 3 = 174 h -> 900 / 40 h = 22.50
        //   woman 1: 2610 / 174 h                      -> 600 / 40 h = 15.00
        //   woman 2: 3480 / 174 h, bonus 1043.60       -> 20.00 + 0.50 = 20.50
        //   woman 3: on SSP in the final period: not full-pay relevant
        private static List<GenderPayGapEmployee> Workforce()
        {
            return new List<GenderPayGapEmployee>
            {
                Row(1, 0, 12, 4350, 174),
                Row(2, 0, 12, 3480, 174, dblBonus: 2609),
                Row(3, 0, 12, 4350, 174), Row(3, 0, 11, 3480, 139.2), Row(3, 0, 10, 3915, 208.8), Row(3, 0, 9, 870, 34.8),
                Row(4, 1, 12, 2610, 174),
                Row(5, 1, 12, 3480, 174, dblBonus: 1043.6),
                Row(6, 1, 12, 1000, 100, dblSSP: 50),
            };
        }

        [Fact]
        public void Company_GapFiguresMatchTheFiguresWorkedByHand()
        {
            List<clsGenderPayGapDataOutput> ls = clsGenderPayGap.GetGenderPayGapDataOutputListFromGenderPayGapEmployeeList(Workforce());

            Assert.Equal(new[] { 25.00m, 21.25m, 22.50m, 15.00m, 20.50m, 0m }, ls.Select(o => o.HourlyRate).ToArray());
            Assert.Equal("M,M,M,F,F,F", string.Join(",", ls.Select(o => o.Gender)));
            Assert.Equal(new[] { true, true, true, true, true, false }, ls.Select(o => o.FullPayRelevantEmployee).ToArray());
            Assert.Equal(900m, ls[2].TotalPayInPeriod);
            Assert.Equal(40m, ls[2].HoursWorked);

            clsGenderPayGapCalculationOutput obj = clsGenderPayGapCalculation.GetAllGenderPayGapResultsForCompany(ls);

            // Mean: men 68.75 / 3 = 22.92, women 35.50 / 2 = 17.75; (22.92 - 17.75) / 22.92 = 22.56 %
            Assert.Equal(22.92m, obj.MeanHourlyPayRateForMen);
            Assert.Equal(17.75m, obj.MeanHourlyPayRateForWomen);
            Assert.Equal(22.56m, obj.MeanGenderPayGapForHourlyPay);
            // Median: men 22.50, women 17.75; 4.75 / 22.50 = 21.11 %
            Assert.Equal(22.50m, obj.MedianHourlyPayRateForMen);
            Assert.Equal(17.75m, obj.MedianHourlyPayRateForWomen);
            Assert.Equal(21.11m, obj.MedianGenderPayGapForHourlyPay);
            // Bonus (full-pay relevant): men 2609 / 3 = 869.67, women 1043.60 / 2 = 521.80; 347.87 / 869.67 = 40.00 %;
            // the men's median bonus is 0, so the median bonus gap stays 0.
            Assert.Equal(40.00m, obj.MeanBonusPayGenderPayGap);
            Assert.Equal(0m, obj.MedianBonusPayGenderPayGap);
            // Bonus received: 1 of 3 men, 1 of 3 women (the woman on SSP counts here).
            Assert.Equal(33.33m, obj.ProportionOfMenReceivingBonusPayments);
            Assert.Equal(33.33m, obj.ProportionOfWomenReceivingBonusPayments);
            // Quartiles of the 5 full-pay relevant, lowest pay first, split 2/1/1/1:
            // {15.00 F, 20.50 F}, {21.25 M}, {22.50 M}, {25.00 M}.
            Assert.Equal(new[] { 0m, 100m, 100m, 0m, 100m, 0m, 100m, 0m }, new[] {
                obj.Quartile1MalePercentage, obj.Quartile1FemalePercentage, obj.Quartile2MalePercentage, obj.Quartile2FemalePercentage,
                obj.Quartile3MalePercentage, obj.Quartile3FemalePercentage, obj.Quartile4MalePercentage, obj.Quartile4FemalePercentage });
        }

        [Fact]
        public void Company_WithoutFullPayRelevantWomen_Throws()
        {
            List<clsGenderPayGapDataOutput> ls = clsGenderPayGap.GetGenderPayGapDataOutputListFromGenderPayGapEmployeeList(
                Workforce().Where(o => o.lngGender == 0 || o.lngPKEmployee == 6).ToList());

            Assert.Throws<ArgumentOutOfRangeException>(() => clsGenderPayGapCalculation.GetAllGenderPayGapResultsForCompany(ls));
        }

        [Fact]
        public void Employee_WhoseLastPeriodIsNoFinalPeriod_Throws()
        {
            // A monthly payroll's final period is 12; an employee last paid in month 11 is rejected.
            Assert.Throws<ArgumentOutOfRangeException>(() =>
                clsGenderPayGap.GetGenderPayGapDataOutputListFromGenderPayGapEmployeeList(new List<GenderPayGapEmployee> { Row(1, 0, 11, 4350, 174) }));
        }

        // After a change of pay frequency each period counts once and fills its weekly slots, which sum to its pay:
        //   monthly 870 with two additions of 87 -> 1044 / 4.35 = 240 a week, 4 slots of 240 * 4.35 / 4 = 261;
        //   quarterly 1305 -> 1305 / 13.05 = 100 a week, 13 slots of 100 * 13.05 / 13 = 100.38.
        [Theory]
        [InlineData(1, 870, new[] { 87.0, 87.0 }, 261.00)]
        [InlineData(5, 1305, new[] { 0.0 }, 100.38)]
        public void FrequencyChanged_WeeklyPay_TakesEachPeriodOnceOverItsSlots(int lngFrequency, double dblBasicPay, double[] adblAdditions, double dblExpected)
        {
            List<GenderPayGapEmployee> ls = adblAdditions.Select(d => new GenderPayGapEmployee
                { lngPayWM = 4, lngenmPayRecordPayFrequency = lngFrequency, dblBasicPay = dblBasicPay, dblAmount = d }).ToList();

            Assert.Equal((decimal)dblExpected, clsGenderPayGap.GetWeeklyAmountWhenPayFrequencyChanged(ls, CalculationType.PayAverage));
        }

        [Fact]
        public void FrequencyChange_IsLookedForFromFiveOctober_UnderAnyCulture()
        {
            CultureInfo objCulture = Thread.CurrentThread.CurrentCulture;
            Thread.CurrentThread.CurrentCulture = new CultureInfo("en-US");
            Func<DateTime, bool> Changed = dtmWeekly => clsGenderPayGap.IsEmployeePayFrequencyChangedOverSixMonths(new List<GenderPayGapEmployee> {
                new GenderPayGapEmployee { dtmPayDate = dtmWeekly, lngenmPayRecordPayFrequency = 2 },
                new GenderPayGapEmployee { dtmPayDate = new DateTime(2017, 10, 5), lngenmPayRecordPayFrequency = 1 } });
            try
            {
                // Weekly pay on 4 October 2017 is before the window; on 5 October it is in it.
                Assert.False(Changed(new DateTime(2017, 10, 4)));
                Assert.True(Changed(new DateTime(2017, 10, 5)));
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = objCulture;
            }
        }

        [Fact]
        public void CsvFiles_HoldAHeaderAndTheFigures()
        {
            // The directory is taken as Windows paths are: a leading separator is dropped, so it is relative here.
            string strDir = "TelreNiaTests" + Guid.NewGuid().ToString("N");
            List<clsGenderPayGapDataOutput> ls = clsGenderPayGap.GetGenderPayGapDataOutputListFromGenderPayGapEmployeeList(Workforce());
            clsGenderPayGapCalculationOutput obj = clsGenderPayGapCalculation.GetAllGenderPayGapResultsForCompany(ls);

            try
            {
                Assert.True(clsGenderPayGapCalculation.WriteGenderPayGapDataCSVFile(ls, strDir, "data"));
                Assert.True(clsGenderPayGapCalculation.WriteGenderPayGapCalculationCSVFile(obj, strDir, "results"));

                string[] astrData = File.ReadAllLines(Path.Combine(strDir, "data.csv"));
                Assert.Equal(7, astrData.Length);
                Assert.StartsWith("Hours worked, Gender,", astrData[0]);
                Assert.Equal("40,M,900,22.5,0,True", astrData[3]);
                Assert.Equal("0,F,0,0,0,False", astrData[6]);

                string[] astrResults = File.ReadAllLines(Path.Combine(strDir, "results.csv"));
                Assert.Equal(2, astrResults.Length);
                Assert.Equal(18, astrResults[0].Split(',').Length);
                Assert.Equal(new[] { 22.56m, 22.92m, 17.75m, 21.11m, 22.50m, 17.75m, 33.33m, 33.33m, 40m, 0m, 0m, 100m, 100m, 0m, 100m, 0m, 100m, 0m },
                    astrResults[1].Split(',').Select(decimal.Parse).ToArray());
            }
            finally
            {
                if (Directory.Exists(strDir)) Directory.Delete(strDir, true);
            }
        }
    }
}
