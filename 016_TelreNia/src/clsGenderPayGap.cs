/*
 * Turns a company's payroll rows into one gender pay gap output record per employee: rows are
 * split by lngPKEmployee, and for each employee the code derives a gender letter, a full-pay flag,
 * weekly hours, a bonus, weekly ordinary pay and an hourly rate. Each row carries a pay period
 * number (lngPayWM), and rows sharing a period have their addition amounts and hours summed.
 * Weekly figures come from dividing period totals by a multiplier for the row's pay frequency.
 * Employees with one basic value and equal per-period addition totals use their first period only;
 * others use an average over up to 12 weeks of periods. When payments from 5 October of the
 * tax-year start year carry more than one pay-record frequency, each period is spread into weekly
 * slots and the slots are averaged instead.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using System.Linq;

using GalneRen.Payroll;
using DORVAVO.Lists.StoredProcedure;
using TelreNia.GenderPayGapData;
using GalneRen.GenderPayGap;
using GalneRen.Payroll.Enums;
using GalneRen.GenderPayGap.Enums;
using PayFrequency = GalneRen.GenderPayGap.Enums.PayFrequency;
#endregion //Using Directives

namespace TelreNia
{
    /// <summary>
    /// Every method is static and works only on the lists passed in, apart from the tax-year start
    /// read in IsEmployeePayFrequencyChangedOverSixMonths.
    /// GetGenderPayGapDataOutputListFromGenderPayGapEmployeeList drives the rest for a whole
    /// company, and most helpers are public and also work on one employee's rows alone.
    /// </summary>
    public class clsGenderPayGap
    {
        public List<clsGenderPayGapDataOutput> lsGenderPayGapDataOutput;
                
        /// <summary>
        /// Returns the divisor that turns one period's amount into a weekly amount, so a monthly
        /// total of 2175 becomes 2175 / 4.35 = 500. NOT_KNOWN, and any value not listed in the
        /// switch, give 0. The weekly pay and weekly hours calculations divide by this result, so
        /// such a frequency ends in a DivideByZeroException rather than a zero amount.
        /// </summary>
        public static decimal GetAverageWeeklyPayMultiplier(PayFrequency enmPayFrequency)
        {
            decimal decPayMultiplier = 0;

            try
            {
                switch (enmPayFrequency)
                {
                    case PayFrequency.NOT_KNOWN:
                        {
                            decPayMultiplier = 0;
                            break;
                        }
                    case PayFrequency.WEEKLY:
                        {
                            decPayMultiplier = 1;
                            break;
                        }
                    case PayFrequency.TWO_WEEKLY:
                        {
                            decPayMultiplier = 2;
                            break;
                        }
                    case PayFrequency.FOUR_WEEKLY:
                        {
                            decPayMultiplier = 4;
                            break;
                        }
                    case PayFrequency.MONTHLY:
                        {
                            // The quarterly and bi-annual values are 3 × 4.35 and 6 × 4.35, so the
                            // three stay in step. The annual figure 52.18 is also the divisor used
                            // for bonus in GetHourlyRate and for pay-history hours in
                            // GetHoursWorkedPerWeekFromPayHistory.
                            decPayMultiplier = (decimal)4.35;
                            break;
                        }
                    case PayFrequency.QUARTERLY:
                        {
                            decPayMultiplier = (decimal)13.05;
                            break;

                        }
                    case PayFrequency.BI_ANNUALLY:
                        {
                            decPayMultiplier = (decimal)26.1;
                            break;
                        }
                    case PayFrequency.ANNUALLY:
                        {
                            decPayMultiplier = (decimal)52.18;
                            break;
                        }
                }
            }
            catch (Exception)
            {
                throw;
            }
            return decPayMultiplier;
        }

        /// <summary>
        /// Weekly ordinary pay for one employee's rows. The branches are tested in order. A
        /// non-full-pay employee gets 0 without any arithmetic. A pay-frequency change from 5
        /// October of the tax-year start year comes before the working pattern and uses the slot
        /// average. Otherwise the working pattern picks the first-period method (Regular) or the
        /// 12-week average (Irregular).
        /// </summary>
        public static decimal GetOrdinaryPayForEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee, WorkingPattern lngenmWorkingPattern, bool blnFullPayEmployee, Int32 intFinalPayPeriod)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }
            // The final period must be 12, 52, 53, 54 or 56, and any other value throws before
            // anything is computed. GetOutputObjectFromGenderPayGapEmployee passes the employee's
            // highest lngPayWM here, so an employee whose latest period is, say, 50 makes the
            // whole company run throw.
            if ((intFinalPayPeriod != 12) &&
                (intFinalPayPeriod != 56)  &&
                (intFinalPayPeriod != 54)  &&
                (intFinalPayPeriod != 53)  &&
                (intFinalPayPeriod != 52))
            {
                throw new ArgumentOutOfRangeException("Invalid Final Period");
            }

            decimal decOrdinaryPay = 0;

            try
            {
                if(blnFullPayEmployee == false)
                {
                    decOrdinaryPay = 0;
                }
                else if(IsEmployeePayFrequencyChangedOverSixMonths(lsGenderPayGapEmployee))
                {
                    decOrdinaryPay = GetWeeklyAmountWhenPayFrequencyChanged(lsGenderPayGapEmployee, CalculationType.PayAverage);
                }
                else if (lngenmWorkingPattern == WorkingPattern.Regular)
                {
                    decOrdinaryPay = GetOrdinaryPayForRegularlyPaidEmployee(lsGenderPayGapEmployee);
                }
                else
                {
                    decOrdinaryPay = GetOrdinaryPayForIrregularlyPaidEmployee(lsGenderPayGapEmployee);
                }
            }
            catch (Exception)
            {
                throw;
            }
            return decOrdinaryPay;
        }

        /// <summary>
        /// Adds the first row's basic pay to the additions of the first pay period met in the list,
        /// divides by the weekly multiplier of that row's pay-record frequency and rounds to 2
        /// places. Example: a monthly basic of 2000 with addition rows of 100 and 75 in the same
        /// period gives (2000 + 175) / 4.35 = 500.00. Later periods are not read.
        /// GetWeeklyAmountWhenPayFrequencyChanged calls this with one period's rows at a time.
        /// </summary>
        public static decimal GetOrdinaryPayForRegularlyPaidEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decOrdinaryPay = 0;

            try
            {
                List<GenderPayGapEmployee> lsGenderPayGapEmployeeDistinctBasics = GetListOfDistinctBasicHoursForEmployee(lsGenderPayGapEmployee);

                // GroupBy keeps groups in order of first appearance, so element 0 is always the
                // list's first row. Its basic pay is taken as is, with no check that other rows
                // agree.
                decOrdinaryPay = (decimal)lsGenderPayGapEmployeeDistinctBasics[0].dblBasicPay;
                decOrdinaryPay += GetAdditionAmount(lsGenderPayGapEmployee);
                // If the first row's frequency is NOT_KNOWN, the multiplier is 0 and this division
                // throws DivideByZeroException.
                decOrdinaryPay = decOrdinaryPay / GetAverageWeeklyPayMultiplier((PayFrequency)lsGenderPayGapEmployeeDistinctBasics[0].lngenmPayRecordPayFrequency);
                decOrdinaryPay = Math.Round(decOrdinaryPay, 2);
            }
            catch (Exception)
            {
                throw;
            }
            return decOrdinaryPay;
        }

        /// <summary>
        /// Sums dblAmount per lngPayWM and returns the total of the first period group, which is
        /// the period of the list's first row. Amounts from every other period are ignored. With
        /// rows (period 5, 100), (period 5, 75) and (period 6, 40) the result is 175.
        /// </summary>
        private static decimal GetAdditionAmount(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decAdditionAmount = 0;

            try
            {
                var query = (from x in lsGenderPayGapEmployee
                             group x by x.lngPayWM into g
                             select new { PayWM = g.Key, AdditionAmount = g.Sum(y => y.dblAmount) }).ToList();

                decAdditionAmount = (decimal)query[0].AdditionAmount;
            }
            catch (Exception)
            {
                throw;
            }
            return decAdditionAmount;
        }

        /// <summary>
        /// Averages basic pay and additions over n pay periods. n is the 12-week period count for
        /// the first row's frequency, capped at the number of distinct periods present. The sum is
        /// then divided by that frequency's weekly multiplier and rounded to 2 places. Example:
        /// monthly with n = 3, a basic average of 2000 and an addition average of 175 give 2175 /
        /// 4.35 = 500.00. Both averages are already rounded to 2 places before the division.
        /// </summary>
        public static decimal GetOrdinaryPayForIrregularlyPaidEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decOrdinaryPay = 0;
            Int32 intPayPeriodsFor12WeekAverage = 0;

            try
            {
                intPayPeriodsFor12WeekAverage = GetNumberOfPayPeriods(lsGenderPayGapEmployee);

                decOrdinaryPay = GetIrregularPayAverage(lsGenderPayGapEmployee, intPayPeriodsFor12WeekAverage);
                decOrdinaryPay += GetIrregularAdditionPayAverage(lsGenderPayGapEmployee, intPayPeriodsFor12WeekAverage);

                // Only the first row's frequency sets the divisor, even when later rows carry
                // another frequency. A mix found among payments from 5 October of the tax-year
                // start year is sent to GetWeeklyAmountWhenPayFrequencyChanged by
                // GetOrdinaryPayForEmployee, and never reaches this method.
                decOrdinaryPay = decOrdinaryPay / GetAverageWeeklyPayMultiplier((PayFrequency)lsGenderPayGapEmployee[0].lngenmPayRecordPayFrequency);
                decOrdinaryPay = Math.Round(decOrdinaryPay, 2);
            }
            catch (Exception)
            {
                throw;
            }
            return decOrdinaryPay;
        }

        /// <summary>
        /// Averages additions per period. It takes the cut-off period from Get12WeekPayPeriod, sums
        /// dblAmount over every row whose lngPayWM is at or above it, divides by n and rounds to 2
        /// places. Example: periods listed as 52, 51, 50, 49 with n = 3 give a cut-off of 50, so
        /// rows of periods 50 to 52 are summed, and additions of 30, 0 and 60 average to 30.00.
        /// </summary>
        public static decimal GetIrregularAdditionPayAverage(List<GenderPayGapEmployee> lsGenderPayGapEmployee, Int32 intPayPeriodsFor12WeekAverage)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decOrdinaryPayAverage = 0;

            Int32 intPayPeriod = 0;

            try
            {
                intPayPeriod = Get12WeekPayPeriod(lsGenderPayGapEmployee, intPayPeriodsFor12WeekAverage);

                // The test compares period numbers, not list positions. With rows listed 49, 50,
                // 51, 52 and n = 3 the cut-off is 51, so periods 51 and 52 are summed and the
                // total is still divided by 3.
                decOrdinaryPayAverage = (decimal)(Math.Round(lsGenderPayGapEmployee.Where(x => x.lngPayWM >= intPayPeriod).Sum(x => x.dblAmount) / intPayPeriodsFor12WeekAverage, 2));
            }
            catch (Exception)
            {
                throw;
            }
            return decOrdinaryPayAverage;
        }

        /// <summary>
        /// Averages basic pay over the first n (lngPayWM, dblBasicPay) groups in list order,
        /// rounded to 2 places. A period whose rows share one basic pay counts once, however many
        /// addition rows it has. A period whose rows carry two different basic pays forms two
        /// groups and uses two of the n places.
        /// </summary>
        public static decimal GetIrregularPayAverage(List<GenderPayGapEmployee> lsGenderPayGapEmployee, Int32 intPayPeriodsFor12WeekAverage)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }


            decimal decOrdinaryPayAverage = 0;

            try
            {
              // Take applies to the groups in order of first appearance; the groups are not sorted
              // by period number first.
              var query = (from x in lsGenderPayGapEmployee
                             group x by new { x.lngPayWM, x.dblBasicPay } into g
                             select new { g.Key.lngPayWM, Pay = g.Key.dblBasicPay }).Take(intPayPeriodsFor12WeekAverage).ToList();

                // The total is divided by n, not by the number of groups taken. With n = 0, from a
                // NOT_KNOWN frequency, no average can be formed and the call throws.
                decOrdinaryPayAverage = (decimal)(Math.Round((query.Sum(x => x.Pay) / intPayPeriodsFor12WeekAverage), 2));
            }
            catch (Exception)
            {
                throw;
            }
            return decOrdinaryPayAverage;
        }

        /// <summary>
        /// Pay counts as Regular only when every row has the same dblBasicPay and every pay period
        /// has the same total of addition amounts; anything else is Irregular. Values are compared
        /// for exact equality. Example: three monthly periods at basic 2000 with additions of 100
        /// each are Regular, while additions of 100, 100 and 150 make them Irregular. The result
        /// chooses the pay method in GetOrdinaryPayForEmployee, separately from the hours test in
        /// IsEmployeeWorkingRegularHours.
        /// </summary>
        public static WorkingPattern GetGenderPayGapWorkingPattern(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            WorkingPattern enmWorkingPattern = WorkingPattern.Regular;
            WorkingPattern enmAdditionsWorkingPattern = WorkingPattern.Regular;

            try
            {
                List<GenderPayGapEmployee> lsGenderPayGapEmployeeDistinctBasics = GetListOfDistinctBasicPayForEmployee(lsGenderPayGapEmployee);

                enmAdditionsWorkingPattern = GetAdditionsWorkingPatternForEmployee(lsGenderPayGapEmployee);

                if ((lsGenderPayGapEmployeeDistinctBasics.Count == 1) && (enmAdditionsWorkingPattern == WorkingPattern.Regular))
                {
                    enmWorkingPattern = WorkingPattern.Regular;
                }
                else
                {
                    enmWorkingPattern = WorkingPattern.Irregular;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return enmWorkingPattern;
        }

        /// <summary>
        /// Sums dblAmount per pay period, then groups those totals by value, so exactly one
        /// distinct total means Regular. A single pay period always gives one total and so is
        /// Regular, as do several periods that all total 0. Only the count of the second grouping
        /// is read.
        /// </summary>
        private static WorkingPattern GetAdditionsWorkingPatternForEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            WorkingPattern enmWorkingPattern = WorkingPattern.Regular;

            try
            {
                var lsGenderPayGapEmployeeDistinctAdditions = (from x in lsGenderPayGapEmployee
                              group x by x.lngPayWM into g
                              select new { PayWM = g.Key, Addition = g.Sum(y => y.dblAmount) }).ToList();

                var lsGenderPayGapEmployeeDistinctAdditionAmounts = (from d in lsGenderPayGapEmployeeDistinctAdditions 
                                                                        group d by d.Addition into g 
                                                                        select new { PayWM = g.First().PayWM, Addition = g.First().Addition }).ToList();

                if(lsGenderPayGapEmployeeDistinctAdditionAmounts.Count() == 1)
                {
                    enmWorkingPattern = WorkingPattern.Regular;
                }
                else
                {
                    enmWorkingPattern = WorkingPattern.Irregular;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return enmWorkingPattern;
        }

        /// <summary>
        /// Keeps the first row for each distinct dblBasicPay, in order of first appearance.
        /// GetGenderPayGapWorkingPattern reads only the count of this list.
        /// </summary>
        private static List<GenderPayGapEmployee> GetListOfDistinctBasicPayForEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<GenderPayGapEmployee> lsGenderPayGapEmployeeDistinctBasics = null;

            try
            {
                lsGenderPayGapEmployeeDistinctBasics = (from d in lsGenderPayGapEmployee
                                                                    group d by d.dblBasicPay into g
                                                                    select g.First()).ToList();
            }
            catch (Exception)
            {
                throw;
            }
            return lsGenderPayGapEmployeeDistinctBasics;
        }

        /// <summary>
        /// Returns, as a new list, every row whose lngPKEmployee equals the given id, in list
        /// order. An id with no rows gives an empty list rather than an exception. Ids that
        /// GetListOfDistinctPKEmployee takes from the same list always match at least one row.
        /// </summary>
        public static List<GenderPayGapEmployee> GetGenderPayGapEmployeeForlngPKEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployeesForCompany, Int32 intPKEmployee)
        {
            List<GenderPayGapEmployee> lsGenderPayGapEmployeesForSpecificEmployee = null;

            if (lsGenderPayGapEmployeesForCompany == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployeesForCompany.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            try
            {
                lsGenderPayGapEmployeesForSpecificEmployee = lsGenderPayGapEmployeesForCompany.Where(x => x.lngPKEmployee == intPKEmployee).ToList();
            }
            catch (Exception)
            {
                throw;
            }
            return lsGenderPayGapEmployeesForSpecificEmployee;
        }

        /// <summary>
        /// Returns each lngPKEmployee value once. The company run processes employees in the order
        /// of this list, so the output records follow the same order.
        /// </summary>
        public static List<Int32> GetListOfDistinctPKEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<Int32> lstPKEmployee = new List<int>();

            try
            {
                lstPKEmployee = lsGenderPayGapEmployee.Select(x => x.lngPKEmployee).Distinct().ToList();
            }
            catch (Exception)
            {
                throw;
            }
            return lstPKEmployee;
        }

        /// <summary>
        /// Reads the bonus from the first row only; dblBonus on other rows is not added. The value
        /// goes to the output unchanged, and GetHourlyRate later divides it by 52.18.
        /// </summary>
        public static decimal GetBonusPayForEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decBonus = 0;

            try
            {
                decBonus = (decimal)lsGenderPayGapEmployee[0].dblBonus;
            }
            catch (Exception)
            {
                throw;
            }
            return decBonus;
        }

        /// <summary>
        /// A gender code of 1 gives "F", and every other value, including 0, gives "M". Only the
        /// first row is read.
        /// </summary>
        public static string GetGenderForEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }
            
            string strGender = "M";

            try
            {
                if (lsGenderPayGapEmployee[0].lngGender == 1)
                {
                    strGender = "F";
                }
            }
            catch (Exception)
            {
                throw;
            }
            return strGender;
        }

        /// <summary>
        /// An employee counts as full-pay unless some row in the given final period has a positive
        /// dblSMP, dblSAP, dblSSP or dblSPP, or has both dblAmount and dblBasicPay at 0. Rows in
        /// earlier periods are not examined. The same five allowed final periods as in
        /// GetOrdinaryPayForEmployee are enforced, so both checks throw for the same inputs.
        /// </summary>
        public static bool IsFullPayEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee, Int32 intFinalPayPeriod)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }
            if ((intFinalPayPeriod != 12) &&
                (intFinalPayPeriod != 56)  &&
                (intFinalPayPeriod != 54)  &&
                (intFinalPayPeriod != 53)  &&
                (intFinalPayPeriod != 52))
            {
                throw new ArgumentOutOfRangeException("Invalid Final Period");
            }
            
            Boolean blnFullPayRelevant = true;
            List<GenderPayGapEmployee> lsGenderPayGapFinalPayPeriod = new List<GenderPayGapEmployee>();

            try
            {
                // Example: final period 52 with a row of basic 2000 and dblSSP 50 gives false. A
                // period-52 row with basic 0 and amount 0 also gives false, while an addition row
                // there with amount 0 but basic 2000 does not.
                lsGenderPayGapFinalPayPeriod = lsGenderPayGapEmployee.FindAll(o => o.lngPayWM == intFinalPayPeriod && (o.dblSMP > 0 || o.dblSAP > 0 || o.dblSSP > 0 || o.dblSPP > 0 || (o.dblAmount == 0 && o.dblBasicPay == 0))).ToList();

                if (lsGenderPayGapFinalPayPeriod.Count > 0)
                {
                    blnFullPayRelevant = false;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnFullPayRelevant;
        }

        /// <summary>
        /// Hours counterpart of GetGenderPayGapWorkingPattern: true only when every row has the
        /// same dblBasicHrs and every pay period has the same total dblNumberOfHours. The result
        /// picks the regular or the 12-week hours method in GetHoursWorked, so an employee can have
        /// regular hours but irregular pay, or the reverse.
        /// </summary>
        public static bool IsEmployeeWorkingRegularHours(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }
            
            Boolean blnRegularlyPaid = false;
            Boolean blnRegularlyWorked = false;

            try
            {
                List<GenderPayGapEmployee> lsGenderPayGapEmployeeDistinctBasicHours = GetListOfDistinctBasicHoursForEmployee(lsGenderPayGapEmployee);

                blnRegularlyWorked = IsEmployeeWorkingRegularAdditionHours(lsGenderPayGapEmployee);

                if ((lsGenderPayGapEmployeeDistinctBasicHours.Count == 1) && (blnRegularlyWorked))
                {
                    blnRegularlyPaid = true;
                }
                else
                {
                    blnRegularlyPaid = false;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnRegularlyPaid;
        }

        /// <summary>
        /// Sums dblNumberOfHours per pay period and checks that all the period totals are equal.
        /// One period alone, or several with the same total (0 included), gives true.
        /// </summary>
        private static bool IsEmployeeWorkingRegularAdditionHours(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            bool blnRegularAdditionHours = false;

            try
            {
                var lsGenderPayGapEmployeeDistinctAdditions = (from x in lsGenderPayGapEmployee
                                                               group x by x.lngPayWM into g
                                                               select new { PayWM = g.Key, AdditionHours = g.Sum(y => y.dblNumberOfHours) }).ToList();

                var lsGenderPayGapEmployeeDistinctAdditionAmounts = (from d in lsGenderPayGapEmployeeDistinctAdditions
                                                                     group d by d.AdditionHours into g
                                                                     select new { PayWM = g.First().PayWM, AdditionHours = g.First().AdditionHours }).ToList();

                if (lsGenderPayGapEmployeeDistinctAdditionAmounts.Count() == 1)
                {
                    blnRegularAdditionHours = true;
                }
                else
                {
                    blnRegularAdditionHours = false;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnRegularAdditionHours;
        }

        /// <summary>
        /// Keeps the first row for each distinct dblBasicHrs, in order of first appearance.
        /// IsEmployeeWorkingRegularHours uses its count. The regular pay and hours methods use its
        /// element 0, which is always the list's first row, for basic pay, basic hours and
        /// frequency.
        /// </summary>
        private static List<GenderPayGapEmployee> GetListOfDistinctBasicHoursForEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<GenderPayGapEmployee> lsGenderPayAllEmployees = null;

            try
            {
                lsGenderPayAllEmployees = (from d in lsGenderPayGapEmployee
                                                                    group d by d.dblBasicHrs into g
                                                                    select g.First()).ToList();
            }
            catch (Exception)
            {
                throw;
            }
            return lsGenderPayAllEmployees;
        }

        /// <summary>
        /// Returns the highest lngPayWM in the list, whatever order the rows arrive in.
        /// IsFullPayEmployee and GetOrdinaryPayForEmployee check this value against 12, 52, 53, 54
        /// and 56.
        /// </summary>
        public static int GetFinalPayPeriod(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int intMax = 0;
            int intFinalPeriod = 0;

            try
            {
                intMax = lsGenderPayGapEmployee.Max(x => x.lngPayWM);
                intFinalPeriod = intMax;
            }
            catch (Exception)
            {
                throw;
            }
            return intFinalPeriod;
        }

        /// <summary>
        /// Hourly rate = weekly pay / weekly hours + (bonus / 52.18) / weekly hours, rounded to 2
        /// places. Example: pay 500, bonus 5218 and 37.5 hours give 13.3333 + 2.6667 = 16.00.
        /// Non-full-pay employees get 0. Zero or negative hours also leave the rate at 0, and the
        /// division is then never reached.
        /// </summary>
        public static decimal GetHourlyRate(decimal decOrdinaryPay, decimal decBonusPay, decimal decWeeklyWorkingHours, Boolean blnFullPayEmployee)
        {
            decimal decHourlyRate = 0;

            try
            {
                if (blnFullPayEmployee == false)
                {
                    decHourlyRate = 0;
                }
                else
                {
                    if (decWeeklyWorkingHours > 0)
                    {
                        decOrdinaryPay = decOrdinaryPay / decWeeklyWorkingHours;
                        decBonusPay = (decBonusPay / (decimal)52.18) / (decWeeklyWorkingHours);

                        decHourlyRate = Math.Round((decOrdinaryPay + decBonusPay), 2);
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }
            return decHourlyRate;
        }

        /// <summary>
        /// Weekly hours, with the same branch order as GetOrdinaryPayForEmployee. A non-full-pay
        /// employee gets 0. A frequency change from 5 October of the tax-year start year uses the
        /// slot average. Otherwise the regular or 12-week method is chosen by the hours test
        /// blnRegularHours, not by the pay pattern.
        /// </summary>
        public static decimal GetHoursWorked(List<GenderPayGapEmployee> lsGenderPayGapEmployee, Boolean blnFullPayEmployee, Boolean blnRegularHours)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                // An empty list raises ArgumentNullException here, while most other methods in
                // this class throw ArgumentOutOfRangeException for empty input, so callers
                // catching by type see a difference.
                throw new ArgumentNullException("Empty List");
            }

            decimal decHoursWorked = 0;

            try
            {
                if (blnFullPayEmployee == false)
                {
                    decHoursWorked = 0;
                }
                else if(IsEmployeePayFrequencyChangedOverSixMonths(lsGenderPayGapEmployee))
                {
                    decHoursWorked = GetWeeklyAmountWhenPayFrequencyChanged(lsGenderPayGapEmployee, CalculationType.HoursAverage);
                }
                else if (blnRegularHours)
                {
                    decHoursWorked = GetRegularWeeklyHoursWorked(lsGenderPayGapEmployee);
                }
                else
                {
                    decHoursWorked = GetIrregularWeeklyHoursWorked(lsGenderPayGapEmployee);
                }
            }
            catch (Exception)
            {
                throw;
            }
            return decHoursWorked;
        }

        /// <summary>
        /// Weekly pay or hours for an employee whose pay-record frequency changed. Each (period,
        /// frequency) pair is handled once and its rows are reduced to one weekly value. That value
        /// is written into as many slots as the frequency has: 1 for WEEKLY, 2 for TWO_WEEKLY, 4
        /// for FOUR_WEEKLY or MONTHLY, 13 for QUARTERLY, 26 for BI_ANNUALLY and 52 for ANNUALLY.
        /// The mean of all slots is returned, rounded to 2 places. Pairs are taken in list order
        /// until at least 12 slots exist.
        /// </summary>
        public static decimal GetWeeklyAmountWhenPayFrequencyChanged(List<GenderPayGapEmployee> lsGenderPayGapEmployee, CalculationType lngCalculationType)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentNullException("Empty List");
            }

            decimal decOrdinaryPayAverage = 0;
            List<GenderPayGapEmployee> lsGenderPayGapEmployeeCurrentPeriod;
            List<clsPayFrequencyChangedList> lstPayFrequencyChanged = new List<clsPayFrequencyChangedList>();

            try
            {
                for (int i = 0; i < lsGenderPayGapEmployee.Count; i++)
                {
                    // All rows of one pay period are taken together, once, at the period's first row.
                    if (lsGenderPayGapEmployee.Take(i).Any(x => x.lngPayWM == lsGenderPayGapEmployee[i].lngPayWM && x.lngenmPayRecordPayFrequency == lsGenderPayGapEmployee[i].lngenmPayRecordPayFrequency))
                    {
                        continue;
                    }
                    lsGenderPayGapEmployeeCurrentPeriod = new List<GenderPayGapEmployee>();
                    // A period paid at two frequencies forms two groups, one per frequency, and
                    // each group is reduced separately.
                    lsGenderPayGapEmployeeCurrentPeriod.AddRange(lsGenderPayGapEmployee.Where(x => x.lngPayWM == lsGenderPayGapEmployee[i].lngPayWM && x.lngenmPayRecordPayFrequency == lsGenderPayGapEmployee[i].lngenmPayRecordPayFrequency));

                    if (lngCalculationType == CalculationType.PayAverage)
                    {
                        decOrdinaryPayAverage = GetOrdinaryPayForRegularlyPaidEmployee(lsGenderPayGapEmployeeCurrentPeriod);
                        // Example: a weekly period of 300 adds one slot of 300. A monthly period
                        // of 1300 gives 1300 / 4.35 = 298.85, which is scaled by 4.35 / 4 to
                        // 324.999375 and written into 4 slots. The mean (300 + 4 × 324.999375) / 5
                        // rounds to 320.00.
                        decOrdinaryPayAverage = AdjustMonthlyPay(decOrdinaryPayAverage, (PayFrequency)lsGenderPayGapEmployeeCurrentPeriod[0].lngenmPayRecordPayFrequency);
                    }
                    else
                    {
                        // Hours do not pass through AdjustMonthlyPay. A monthly period's 4 hours
                        // slots each hold its hours / 4.35, while its pay slots each hold about
                        // pay / 4.
                        decOrdinaryPayAverage = GetRegularWeeklyHoursWorked(lsGenderPayGapEmployeeCurrentPeriod);
                    }

                    AddRecordToPayFrequencyChangedList(decOrdinaryPayAverage, (PayFrequency)lsGenderPayGapEmployeeCurrentPeriod[0].lngenmPayRecordPayFrequency, ref lstPayFrequencyChanged);

                    // The check runs after a period's slots are added, so the list can go past 12:
                    // a single ANNUALLY period stops the loop with 52 slots, and a QUARTERLY one
                    // stops it at 13. Pairs after the break are ignored.
                    if (lstPayFrequencyChanged.Count() >= 12)
                    {
                        break;
                    }
                }

                // Slots weight each period by its slot count, so in the mean a monthly period
                // counts 4 times as much as a weekly one.
                decOrdinaryPayAverage = GetAverageWeeklyAmountFromList(lstPayFrequencyChanged);
                decOrdinaryPayAverage = Math.Round(decOrdinaryPayAverage, 2);
            }
            catch (Exception)
            {
                throw;
            }

            return decOrdinaryPayAverage;
        }

        /// <summary>
        /// Rescales an already weekly figure for MONTHLY, QUARTERLY and BI_ANNUALLY only; every
        /// other frequency returns decPay unchanged. For a monthly period, 298.85 becomes 298.85 ×
        /// 4.35 / 4 = 324.999375, which is not rounded here.
        /// </summary>
        public static decimal AdjustMonthlyPay(decimal decPay, PayFrequency lngenmPayRecordPayFrequency)
        {
            try
            {
                if ((lngenmPayRecordPayFrequency == PayFrequency.MONTHLY) ||
                    (lngenmPayRecordPayFrequency == PayFrequency.QUARTERLY) ||
                    (lngenmPayRecordPayFrequency == PayFrequency.BI_ANNUALLY))
                {
                    // Each frequency is scaled by its weeks per period over its slot count, so
                    // the slots sum to the period pay (4.35/4, 13.05/13 and 26.1/26).
                    decPay = decPay * GetAverageWeeklyPayMultiplier(lngenmPayRecordPayFrequency) / GetNumberOfRecordsToAddByPayFrequency(lngenmPayRecordPayFrequency);
                }
            }
            catch (Exception)
            {
                throw;
            }
            return decPay;
        }

        /// <summary>
        /// Appends the amount to the list as many times as GetNumberOfRecordsToAddByPayFrequency
        /// gives, so each slot has one share of the later mean.
        /// </summary>
        public static void AddRecordToPayFrequencyChangedList(decimal decAmount, PayFrequency lngenmPayFrequency, ref List<clsPayFrequencyChangedList> lstPayFrequencyChanged)
        {
            if(lstPayFrequencyChanged == null)
            {
                throw new System.ArgumentNullException("Invalid List");
            }

            int intNumberOfRecordsToAdd = 0;
            int intRecordsCreated = 0;

            clsPayFrequencyChangedList objPayFrequencyChanged = new clsPayFrequencyChangedList();

            try
            {
                intNumberOfRecordsToAdd = GetNumberOfRecordsToAddByPayFrequency(lngenmPayFrequency);

                // The do-while adds at least one slot, so NOT_KNOWN, with 0 slots, still adds one.
                // Every slot from one call is the same clsPayFrequencyChangedList instance, so
                // changing one entry's fields changes all the slots of that call.
                do
                {
                    objPayFrequencyChanged.Amount = decAmount;
                    objPayFrequencyChanged.enmPayFrequency = (GalneRen.Payroll.Enums.PayFrequency)lngenmPayFrequency;
                    lstPayFrequencyChanged.Add(objPayFrequencyChanged);
                    intRecordsCreated++;
                }
                while(intNumberOfRecordsToAdd > intRecordsCreated);
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Slot counts per pay period. They are whole numbers close to the weekly multiplier:
        /// MONTHLY and FOUR_WEEKLY both give 4, and ANNUALLY gives 52 where the multiplier is
        /// 52.18. AdjustMonthlyPay scales by the ratio of the two for monthly, quarterly and
        /// bi-annual periods. ANNUALLY is not rescaled, so each of its 52 slots holds pay / 52.18.
        /// Values not in the switch give 0.
        /// </summary>
        public static int GetNumberOfRecordsToAddByPayFrequency(PayFrequency lngenmPayFrequency)
        {
            int intPayPeriodsToAdd = 0;

            try
            {
                switch (lngenmPayFrequency)
                {
                    case PayFrequency.NOT_KNOWN:
                        {
                            intPayPeriodsToAdd = 0;
                            break;
                        }
                    case PayFrequency.WEEKLY:
                        {
                            intPayPeriodsToAdd = 1;
                            break;
                        }
                    case PayFrequency.TWO_WEEKLY:
                        {
                            intPayPeriodsToAdd = 2;
                            break;
                        }
                    case PayFrequency.FOUR_WEEKLY:
                        {
                            intPayPeriodsToAdd = 4;
                            break;
                        }
                    case PayFrequency.MONTHLY:
                        {
                            intPayPeriodsToAdd = 4;
                            break;
                        }
                    case PayFrequency.QUARTERLY:
                        {
                            intPayPeriodsToAdd = 13;
                            break;

                        }
                    case PayFrequency.BI_ANNUALLY:
                        {
                            intPayPeriodsToAdd = 26;
                            break;
                        }
                    case PayFrequency.ANNUALLY:
                        {
                            intPayPeriodsToAdd = 52;
                            break;
                        }
                }

                return intPayPeriodsToAdd;
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Plain arithmetic mean of the slot amounts, not rounded here. An empty list would lead to
        /// a decimal DivideByZeroException. GetWeeklyAmountWhenPayFrequencyChanged never passes an
        /// empty list, because every period it reads adds at least one slot.
        /// </summary>
        public static decimal GetAverageWeeklyAmountFromList(List<clsPayFrequencyChangedList> lstPayFrequencyChanged)
        {
            if(lstPayFrequencyChanged == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            decimal decAverageWeeklyAmount = 0;

            try
            {
                foreach(clsPayFrequencyChangedList objPayFrequencyChanged in lstPayFrequencyChanged)
                {
                    decAverageWeeklyAmount = decAverageWeeklyAmount + objPayFrequencyChanged.Amount;
                }

                decAverageWeeklyAmount = decAverageWeeklyAmount / lstPayFrequencyChanged.Count;
            }
            catch (Exception)
            {
                throw;
            }

            return decAverageWeeklyAmount;
        }

        /// <summary>
        /// Regular weekly hours: the first row's dblBasicHrs plus the first period's total
        /// dblNumberOfHours, divided by the weekly multiplier of the first row's frequency and
        /// rounded to 2 places. Example: monthly basic hours of 163.125 with no addition hours give
        /// 163.125 / 4.35 = 37.50.
        /// </summary>
        public static decimal GetRegularWeeklyHoursWorked(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentNullException("Empty List");
            }

            decimal decHoursWorked = 0;

            try
            {
                List<GenderPayGapEmployee> lsGenderPayGapEmployeeDistinctBasics = GetListOfDistinctBasicHoursForEmployee(lsGenderPayGapEmployee);

                decHoursWorked = (decimal)lsGenderPayGapEmployeeDistinctBasics[0].dblBasicHrs;
                decHoursWorked += GetAdditionHours(lsGenderPayGapEmployee);
                decHoursWorked = decHoursWorked / GetAverageWeeklyPayMultiplier((PayFrequency)lsGenderPayGapEmployeeDistinctBasics[0].lngenmPayRecordPayFrequency);

                // When the computed hours are exactly 0, the pay history standard hours are used
                // instead; any small positive value keeps the computed figure. A 0 multiplier has
                // already thrown on the division before this point.
                if (decHoursWorked == 0)
                {
                    decHoursWorked = GetHoursWorkedPerWeekFromPayHistory(lsGenderPayGapEmployee);
                }

                decHoursWorked = Math.Round(decHoursWorked, 2);
            }
            catch (Exception)
            {
                throw;
            }
            return decHoursWorked;
        }

        /// <summary>
        /// Fallback weekly hours from the first row's pay history. Standard hours are taken as they
        /// stand for WEEKLY, TWO_WEEKLY and FOUR_WEEKLY histories, and divided by 52.18 for MONTHLY
        /// and longer. Example: a monthly history of 1956.75 standard hours gives 1956.75 / 52.18 =
        /// 37.50. NOT_KNOWN and unlisted values give 0.
        /// </summary>
        private static decimal GetHoursWorkedPerWeekFromPayHistory(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decHoursWorked = 0;

            try
            {
                // The switch reads lngenmPayHistoryPayFrequency. This is a separate field from the
                // pay-record frequency used everywhere else in this class, so the two can differ.
                switch ((PayFrequency)lsGenderPayGapEmployee[0].lngenmPayHistoryPayFrequency)
                {
                    case PayFrequency.NOT_KNOWN:
                        {
                            decHoursWorked = 0;
                            break;
                        }
                    case PayFrequency.WEEKLY:
                    case PayFrequency.TWO_WEEKLY:
                    case PayFrequency.FOUR_WEEKLY:
                        {
                            decHoursWorked = (decimal)lsGenderPayGapEmployee[0].dblPayHistoryForPeriodStdHours;
                            break;
                        }
                    case PayFrequency.MONTHLY:
                    case PayFrequency.QUARTERLY:
                    case PayFrequency.BI_ANNUALLY:
                    case PayFrequency.ANNUALLY:
                        {
                            decHoursWorked = (decimal)lsGenderPayGapEmployee[0].dblPayHistoryForPeriodStdHours / (decimal)52.18;
                            break;
                        }
                }
            }
            catch (Exception)
            {
                throw;
            }

            return decHoursWorked;
        }

        /// <summary>
        /// Number of pay periods averaged for an irregular employee: 12 weekly, 6 two-weekly, 3
        /// four-weekly, monthly or quarterly, 2 bi-annual and 1 annual. NOT_KNOWN and unlisted
        /// values give 0, which makes the irregular averages throw.
        /// </summary>
        public static int GetNumberOfPeriodsin12WeeksByPayFrequency(PayFrequency lngenmPayFrequency)
        {
            int intNumberOfPayPeriods = 0;
            try
            {
                switch (lngenmPayFrequency)
                {
                    case PayFrequency.NOT_KNOWN:
                        {
                            intNumberOfPayPeriods = 0;
                            break;
                        }
                    case PayFrequency.WEEKLY:
                        {
                            intNumberOfPayPeriods = 12;
                            break;
                        }
                    case PayFrequency.TWO_WEEKLY:
                        {
                            intNumberOfPayPeriods = 6;
                            break;
                        }
                    case PayFrequency.FOUR_WEEKLY:
                        {
                            intNumberOfPayPeriods = 3;
                            break;
                        }
                    case PayFrequency.MONTHLY:
                        {
                            intNumberOfPayPeriods = 3;
                            break;
                        }
                    case PayFrequency.QUARTERLY:
                        {
                            intNumberOfPayPeriods = 3;
                            break;
                        }
                    case PayFrequency.BI_ANNUALLY:
                        {
                            intNumberOfPayPeriods = 2;
                            break;
                        }
                    case PayFrequency.ANNUALLY:
                        {
                            intNumberOfPayPeriods = 1;
                            break;
                        }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return intNumberOfPayPeriods;
        }

        /// <summary>
        /// Applies the first-period rule of GetAdditionAmount to dblNumberOfHours, so only the
        /// total of the period of the list's first row is returned.
        /// </summary>
        private static decimal GetAdditionHours(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decAdditionHours = 0;

            try
            {
                var lsAdditionHours = (from x in lsGenderPayGapEmployee
                                       group x by x.lngPayWM into g
                                       select new { PayWM = g.Key, AdditionHours = g.Sum(y => y.dblNumberOfHours) }).ToList();

                decAdditionHours = (decimal)lsAdditionHours[0].AdditionHours;
            }
            catch (Exception)
            {
                throw;
            }
            return decAdditionHours;
        }

        /// <summary>
        /// Irregular weekly hours: average basic hours plus average addition hours over n periods,
        /// divided by the first row's weekly multiplier and rounded to 2 places. Example: weekly
        /// with n = 12, averages of 35 basic and 2.5 addition hours give 37.50. There is no empty
        /// check here, but an empty list still throws ArgumentOutOfRangeException from
        /// GetCountOfDistinctPayPeriodsForEmployee inside GetNumberOfPayPeriods.
        /// </summary>
        public static decimal GetIrregularWeeklyHoursWorked(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            decimal decRegularWorkingHoursAverage = 0;
            Int32 intPayPeriodsFor12WeekAverage = 0;

            try
            {
                intPayPeriodsFor12WeekAverage = GetNumberOfPayPeriods(lsGenderPayGapEmployee);

                decRegularWorkingHoursAverage = GetIrregularBasicHoursAverage(lsGenderPayGapEmployee, intPayPeriodsFor12WeekAverage);
                decRegularWorkingHoursAverage += GetIrregularAdditionHoursAverage(lsGenderPayGapEmployee, intPayPeriodsFor12WeekAverage);

                decRegularWorkingHoursAverage = (decRegularWorkingHoursAverage / GetAverageWeeklyPayMultiplier((PayFrequency)lsGenderPayGapEmployee[0].lngenmPayRecordPayFrequency));
                decRegularWorkingHoursAverage = Math.Round(decRegularWorkingHoursAverage, 2);
            }
            catch (Exception)
            {
                throw;
            }
            return decRegularWorkingHoursAverage;
        }

        /// <summary>
        /// Works out n for the irregular averages: the 12-week count for the first row's frequency,
        /// capped at the number of distinct periods present. Example: weekly with 8 periods gives
        /// min(12, 8) = 8, and monthly with 5 periods gives 3.
        /// </summary>
        public static int GetNumberOfPayPeriods(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }

            int intPayPeriodsFor12WeekAverage = 0;
            int intNumberOfPayPeriodsWorked = 0;

            try
            {
                intNumberOfPayPeriodsWorked = GetCountOfDistinctPayPeriodsForEmployee(lsGenderPayGapEmployee);
                intPayPeriodsFor12WeekAverage = GetNumberOfPeriodsin12WeeksByPayFrequency((PayFrequency)lsGenderPayGapEmployee[0].lngenmPayRecordPayFrequency);

                // The cap keeps Get12WeekPayPeriod's index inside its distinct period list.
                if (intPayPeriodsFor12WeekAverage > intNumberOfPayPeriodsWorked)
                {
                    intPayPeriodsFor12WeekAverage = intNumberOfPayPeriodsWorked;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return intPayPeriodsFor12WeekAverage;
        }

        /// <summary>
        /// Hours counterpart of GetIrregularAdditionPayAverage: sums dblNumberOfHours over rows
        /// whose lngPayWM is at or above the cut-off, divides by n and rounds to 2 places.
        /// </summary>
        public static decimal GetIrregularAdditionHoursAverage(List<GenderPayGapEmployee> lsGenderPayGapEmployee, Int32 intPayPeriodsFor12WeekAverage)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decIrregularWorkingHoursAverage = 0;
            Int32 intPayPeriod = 0;

            try
            {
                intPayPeriod = Get12WeekPayPeriod(lsGenderPayGapEmployee, intPayPeriodsFor12WeekAverage);

                decIrregularWorkingHoursAverage = (decimal)(Math.Round(lsGenderPayGapEmployee.Where(x => x.lngPayWM >= intPayPeriod).Sum(x => x.dblNumberOfHours) / intPayPeriodsFor12WeekAverage, 2));
            }
            catch (Exception)
            {
                throw;
            }
            return decIrregularWorkingHoursAverage;
        }

        /// <summary>
        /// Returns the n-th distinct lngPayWM in order of first appearance, which the addition
        /// averages use as the lowest period number to include. Example: rows for periods 52, 52,
        /// 51, 50 with n = 2 give distinct periods 52, 51, 50 and return 51.
        /// </summary>
        public static int Get12WeekPayPeriod(List<GenderPayGapEmployee> lsGenderPayGapEmployee, Int32 intPayPeriodsFor12WeekAverage)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            Int32 intPayPeriod = 0;

            try
            {
                var PayWMs = (from x in lsGenderPayGapEmployee
                          group x by new { x.lngPayWM } into g
                          select new { PayWM = g.Key.lngPayWM }).ToList();

                // An n above the number of distinct periods, or n = 0, indexes outside the list
                // and throws ArgumentOutOfRangeException. GetNumberOfPayPeriods keeps n within the
                // upper bound but can return 0.
                intPayPeriod = PayWMs[(intPayPeriodsFor12WeekAverage) - 1].PayWM;
            }
            catch (Exception)
            {
                throw;
            }
            return intPayPeriod;
        }

        /// <summary>
        /// Basic-hours counterpart of GetIrregularPayAverage: sums dblBasicHrs over the first n
        /// (lngPayWM, dblBasicHrs) groups in list order, divides by n and rounds to 2 places. It
        /// picks periods by their position in the list, while the addition averages pick them by
        /// period number.
        /// </summary>
        public static decimal GetIrregularBasicHoursAverage(List<GenderPayGapEmployee> lsGenderPayGapEmployee, Int32 intPayPeriodsFor12WeekAverage)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            decimal decIrregularWorkingHoursAverage = 0;

            try
            {
                var query = (from x in lsGenderPayGapEmployee
                             group x by new { x.lngPayWM, x.dblBasicHrs } into g
                             select new { g.Key.lngPayWM, Hours = g.Key.dblBasicHrs }).Take(intPayPeriodsFor12WeekAverage).ToList();

                decIrregularWorkingHoursAverage = (decimal)(Math.Round((query.Sum(x => x.Hours) / intPayPeriodsFor12WeekAverage), 2));
            }
            catch (Exception)
            {
                throw;
            }
            return decIrregularWorkingHoursAverage;
        }

        /// <summary>
        /// Counts distinct lngPayWM values; rows at different frequencies that share a period
        /// number count once.
        /// </summary>
        public static int GetCountOfDistinctPayPeriodsForEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            int intCount = 0;

            try
            {
                List<GenderPayGapEmployee> lsGenderPayGapEmployeeDistinctPayPeriods = (from d in lsGenderPayGapEmployee
                                                                                       group d by d.lngPayWM into g
                                                                                       select g.First()).ToList();

                intCount = lsGenderPayGapEmployeeDistinctPayPeriods.Count;
            }
            catch (Exception)
            {
                throw;
            }
            return intCount;
        }

        /// <summary>
        /// Builds one output record from one employee's rows. The full-pay flag is set first
        /// because HoursWorked and TotalPayInPeriod read it. HourlyRate is set last because it
        /// reads pay, bonus, hours and the flag from the same record. The regular-hours flag, final
        /// period and working pattern are computed up front, since each one feeds a later call.
        /// </summary>
        public static clsGenderPayGapDataOutput GetOutputObjectFromGenderPayGapEmployee(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }
            
            clsGenderPayGapDataOutput objGenderPayGapDataOutput = new clsGenderPayGapDataOutput();
            Int32 intFinalPayPeriod = 0;
            Boolean blnRegularHours = false;
            WorkingPattern enmWorkingPattern = WorkingPattern.Regular;

            try
            {
                blnRegularHours = IsEmployeeWorkingRegularHours(lsGenderPayGapEmployee);
                intFinalPayPeriod = GetFinalPayPeriod(lsGenderPayGapEmployee);
                enmWorkingPattern = GetGenderPayGapWorkingPattern(lsGenderPayGapEmployee);

                objGenderPayGapDataOutput.Gender = GetGenderForEmployee(lsGenderPayGapEmployee);
                objGenderPayGapDataOutput.FullPayRelevantEmployee = IsFullPayEmployee(lsGenderPayGapEmployee, intFinalPayPeriod);
                objGenderPayGapDataOutput.HoursWorked = GetHoursWorked(lsGenderPayGapEmployee, objGenderPayGapDataOutput.FullPayRelevantEmployee, blnRegularHours);
                objGenderPayGapDataOutput.TotalBonusInPeriod = GetBonusPayForEmployee(lsGenderPayGapEmployee);
                objGenderPayGapDataOutput.TotalPayInPeriod = GetOrdinaryPayForEmployee(lsGenderPayGapEmployee, enmWorkingPattern, objGenderPayGapDataOutput.FullPayRelevantEmployee, intFinalPayPeriod);
                objGenderPayGapDataOutput.HourlyRate = GetHourlyRate(objGenderPayGapDataOutput.TotalPayInPeriod, objGenderPayGapDataOutput.TotalBonusInPeriod, objGenderPayGapDataOutput.HoursWorked, objGenderPayGapDataOutput.FullPayRelevantEmployee);
            }
            catch (Exception)
            {
                throw;
            }

            return objGenderPayGapDataOutput;
        }

        /// <summary>
        /// Computes one employee's record and appends it to the caller's list. If the computation
        /// throws, nothing is appended and the exception reaches the caller.
        /// </summary>
        public static void AddEmployeeToGenderPayGapDataOutputList(List<GenderPayGapEmployee> lsGenderPayGapEmployee, ref List<clsGenderPayGapDataOutput> lsGenderPayGapDataOutput)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapDataOutput == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            try
            {
                clsGenderPayGapDataOutput objGenderPayGapDataOutput = new clsGenderPayGapDataOutput();

                objGenderPayGapDataOutput = GetOutputObjectFromGenderPayGapEmployee(lsGenderPayGapEmployee);

                lsGenderPayGapDataOutput.Add(objGenderPayGapDataOutput);
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Entry point for a whole company: finds each distinct employee id, filters that
        /// employee's rows out of the full list and appends one output record per employee. Each
        /// filter scans the whole company list. Any exception for one employee, such as a final
        /// period outside 12, 52, 53, 54 and 56, ends the call with no list returned.
        /// </summary>
        public static List<clsGenderPayGapDataOutput> GetGenderPayGapDataOutputListFromGenderPayGapEmployeeList(List<GenderPayGapEmployee> lsGenderPayGapEmployeesForCompany)
        {
            if (lsGenderPayGapEmployeesForCompany == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployeesForCompany.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<clsGenderPayGapDataOutput> lsGenderPayGapDataOutput = new List<clsGenderPayGapDataOutput>();
            List<Int32> lstPKEmployee = new List<int>();
            List<GenderPayGapEmployee> lsGenderPayGapEmployeeForPKEmployee = new List<GenderPayGapEmployee>();

            try
            {
                lstPKEmployee = GetListOfDistinctPKEmployee(lsGenderPayGapEmployeesForCompany);

                foreach (int intPKEmployee in lstPKEmployee)
                {
                    lsGenderPayGapEmployeeForPKEmployee = GetGenderPayGapEmployeeForlngPKEmployee(lsGenderPayGapEmployeesForCompany, intPKEmployee);

                    AddEmployeeToGenderPayGapDataOutputList(lsGenderPayGapEmployeeForPKEmployee, ref lsGenderPayGapDataOutput);
                }
            }
            catch (Exception)
            {
                throw;
            }
            return lsGenderPayGapDataOutput;
        }

        /// <summary>
        /// Payments dated before the cut-off are ignored, so a frequency change earlier in the year
        /// gives false. A list with no payments after the cut-off gives no groups, and false. The
        /// cut-off year is read from clsConstTaxYear.clsDates.dtmTaxYearStart at call time, so the
        /// result follows whatever value that holds then.
        /// </summary>
        public static Boolean IsEmployeePayFrequencyChangedOverSixMonths(List<GenderPayGapEmployee> lsGenderPayGapEmployee)
        {
            if (lsGenderPayGapEmployee == null)
            {
                throw new ArgumentNullException("Invalid List");
            }
            if (lsGenderPayGapEmployee.Count == 0)
            {
                throw new ArgumentOutOfRangeException("Empty List");
            }

            List<GenderPayGapEmployee> lsGenderPayGapCurrentTaxYear = null;
            Boolean blnPayFrequencyChanged = false;

            try
            {
                // Keeps one record per distinct pay-record frequency among payments dated on or
                // after 5 October of the tax-year start year. More than one
                // group means the frequency changed in that window. The cut-off date does not
                // depend on the machine's regional settings.
                lsGenderPayGapCurrentTaxYear = (from x in lsGenderPayGapEmployee
                                                where x.dtmPayDate >= new DateTime(clsConstTaxYear.clsDates.dtmTaxYearStart.Year, 10, 5)
                                                group x by x.lngenmPayRecordPayFrequency into d
                                                select d.First()).ToList();

                if (lsGenderPayGapCurrentTaxYear.Count() > 1)
                {
                    blnPayFrequencyChanged = true;
                }
            }
            catch (Exception)
            {
                throw;
            }

            return blnPayFrequencyChanged;
        }
    }
}
