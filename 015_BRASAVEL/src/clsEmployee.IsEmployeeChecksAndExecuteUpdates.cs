/*
 * Answers yes/no questions about an employee and passes bulk updates and queries through to the
 * data-access class. The retirement check compares a birth date and a pay date against fixed date
 * brackets, and males born before the first male bracket get a separate age-65 rule. Leaver and
 * deceased checks compare the text from GetEmployeePayrollStatus with fixed words. The
 * pay-frequency check reloads the lookup table on every call, and the auto-enrolment check fetches
 * the latest history row and leaves the decision to clsAutoEnrolHistory. The Execute, Set and Get
 * methods each create a new clsDALEmployee, forward their arguments and ref outputs, return its
 * bool, and let exceptions propagate, so no state is shared between calls and no call order is
 * needed.
 */
using System;
using System.Linq;

using DORVAVO.Datasets.Standard;
using System.Data;

namespace BRASAVEL
{
    public partial class clsEmployee
    {
        /// <summary>
        /// Returns whether an employee counts as retired on the given pay date. vblnFemale picks
        /// one of two tables. In each table, vdtmDOB picks a bracket and vdtmPayDate is then tested
        /// against that bracket's threshold. Every date literal is parsed by Convert.ToDateTime
        /// under the thread's current culture, so the day/month order of every bracket and
        /// threshold depends on that culture. A culture that cannot parse a literal raises
        /// FormatException, which the catch rethrows to the caller.
        /// </summary>
        public bool IsEmployeeRetired(DateTime vdtmDOB, DateTime vdtmPayDate, bool vblnFemale)
        {
            // Starts as true, but every path below assigns blnReturn before the return, so this
            // value is never what the method returns.
            bool blnReturn = true;

            try
            {
                // Both tables end at the same last bracket. The female table starts at
                // "06/04/1950" and the male table at "06/12/1953".
                if (vblnFemale)
                {
                    #region check females
                    // A female birth date before the first bracket start returns true whatever the
                    // pay date, even a pay date earlier than the birth date.
                    if (vdtmDOB < Convert.ToDateTime("06/04/1950"))
                    {
                        blnReturn = true;
                    }
                    else 
                    {
                        #region does female retire?
                        // The else-ifs are tried in order, and the first one whose birth range
                        // holds the DOB and whose threshold the pay date has reached sets true. A
                        // DOB inside a bracket whose pay date is still before that threshold falls
                        // through to the final else unless a later bracket also holds it. Both
                        // range ends and the threshold are inclusive: a pay date exactly equal to
                        // the parsed "06/05/2010" here returns true, and one a day earlier does
                        // not.
                        if ((vdtmDOB >= Convert.ToDateTime("06/04/1950")) && (vdtmDOB <= Convert.ToDateTime("05/05/1950")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2010")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/05/1950")) && (vdtmDOB <= Convert.ToDateTime("05/06/1950")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2010")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/06/1950")) && (vdtmDOB <= Convert.ToDateTime("05/07/1950")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2010")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/07/1950")) && (vdtmDOB <= Convert.ToDateTime("05/08/1950")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2010")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/08/1950")) && (vdtmDOB <= Convert.ToDateTime("05/09/1950")) && (vdtmPayDate >= Convert.ToDateTime("06/01/2011")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/09/1950")) && (vdtmDOB <= Convert.ToDateTime("05/10/1950")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2011")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/10/1950")) && (vdtmDOB <= Convert.ToDateTime("05/11/1950")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2011")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/11/1950")) && (vdtmDOB <= Convert.ToDateTime("05/12/1950")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2011")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/12/1950")) && (vdtmDOB <= Convert.ToDateTime("05/01/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2011")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/01/1951")) && (vdtmDOB <= Convert.ToDateTime("05/02/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2011")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/02/1951")) && (vdtmDOB <= Convert.ToDateTime("05/03/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/01/2012")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/03/1951")) && (vdtmDOB <= Convert.ToDateTime("05/04/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2012")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/04/1951")) && (vdtmDOB <= Convert.ToDateTime("05/05/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2012")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/05/1951")) && (vdtmDOB <= Convert.ToDateTime("05/06/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2012")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/06/1951")) && (vdtmDOB <= Convert.ToDateTime("05/07/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2012")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/07/1951")) && (vdtmDOB <= Convert.ToDateTime("05/08/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2012")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/08/1951")) && (vdtmDOB <= Convert.ToDateTime("05/09/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/01/2013")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/09/1951")) && (vdtmDOB <= Convert.ToDateTime("05/10/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2013")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/10/1951")) && (vdtmDOB <= Convert.ToDateTime("05/11/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2013")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/11/1951")) && (vdtmDOB <= Convert.ToDateTime("05/12/1951")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2013")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/12/1951")) && (vdtmDOB <= Convert.ToDateTime("05/01/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2013")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/01/1952")) && (vdtmDOB <= Convert.ToDateTime("05/02/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2013")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/02/1952")) && (vdtmDOB <= Convert.ToDateTime("05/03/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/01/2014")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/03/1952")) && (vdtmDOB <= Convert.ToDateTime("05/04/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2014")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/04/1952")) && (vdtmDOB <= Convert.ToDateTime("05/05/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2014")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/05/1952")) && (vdtmDOB <= Convert.ToDateTime("05/06/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2014")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/06/1952")) && (vdtmDOB <= Convert.ToDateTime("05/07/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2014")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/07/1952")) && (vdtmDOB <= Convert.ToDateTime("05/08/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2014")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/08/1952")) && (vdtmDOB <= Convert.ToDateTime("05/09/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/01/2015")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/09/1952")) && (vdtmDOB <= Convert.ToDateTime("05/10/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2015")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/10/1952")) && (vdtmDOB <= Convert.ToDateTime("05/11/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2015")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/11/1952")) && (vdtmDOB <= Convert.ToDateTime("05/12/1952")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2015")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/12/1952")) && (vdtmDOB <= Convert.ToDateTime("05/01/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2015")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/01/1953")) && (vdtmDOB <= Convert.ToDateTime("05/02/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2015")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/02/1953")) && (vdtmDOB <= Convert.ToDateTime("05/03/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/01/2016")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/03/1953")) && (vdtmDOB <= Convert.ToDateTime("05/04/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2016")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/04/1953")) && (vdtmDOB <= Convert.ToDateTime("05/05/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2016")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/05/1953")) && (vdtmDOB <= Convert.ToDateTime("05/06/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2016")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/06/1953")) && (vdtmDOB <= Convert.ToDateTime("05/07/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2017")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/07/1953")) && (vdtmDOB <= Convert.ToDateTime("05/08/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2017")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/08/1953")) && (vdtmDOB <= Convert.ToDateTime("05/09/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2017")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/09/1953")) && (vdtmDOB <= Convert.ToDateTime("05/10/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2018")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/10/1953")) && (vdtmDOB <= Convert.ToDateTime("05/11/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2018")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/11/1953")) && (vdtmDOB <= Convert.ToDateTime("05/12/1953")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2018")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/12/1953")) && (vdtmDOB <= Convert.ToDateTime("05/01/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/01/1954")) && (vdtmDOB <= Convert.ToDateTime("05/02/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/02/1954")) && (vdtmDOB <= Convert.ToDateTime("05/03/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/03/1954")) && (vdtmDOB <= Convert.ToDateTime("05/04/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/04/1954")) && (vdtmDOB <= Convert.ToDateTime("05/05/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/05/1954")) && (vdtmDOB <= Convert.ToDateTime("05/06/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/01/2020")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/06/1954")) && (vdtmDOB <= Convert.ToDateTime("05/07/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2020")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/07/1954")) && (vdtmDOB <= Convert.ToDateTime("05/08/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2020")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/08/1954")) && (vdtmDOB <= Convert.ToDateTime("05/09/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2020")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/09/1954")) && (vdtmDOB <= Convert.ToDateTime("05/10/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2020")))
                        {
                            blnReturn = true;
                        }
                        else
                        {
                            // Reached for female birth dates after the end of the last bracket,
                            // and for those inside a bracket whose pay date has not reached that
                            // bracket's threshold.
                            blnReturn = false;
                        } 
                        #endregion
                    } 
                    #endregion
                }
                else 
                {
                    // clsD is used only for the IsLeapDay test on the birth date below.
                    GalneRen.Generic.clsDate clsD = new GalneRen.Generic.clsDate();

                    #region check males
                    // Males born before "06/12/1953" use a plain age test instead of the table.
                    // The bound equals the start of the first male table bracket, so the two
                    // branches meet with no gap.
                    if ((vdtmDOB < Convert.ToDateTime("06/12/1953")))
                    {
                        #region deal with leapyears
                        // When clsD.IsLeapDay is true for the birth date, the date is moved one
                        // day forward before years are added. A plain AddYears would map a 29
                        // February birth to 28 February in a non-leap target year. vdtmDOB is a
                        // by-value parameter, so the caller's date is unchanged.
                        if (clsD.IsLeapDay(vdtmDOB))
                        {
                            vdtmDOB = vdtmDOB.AddDays(1);
                        }
                        #endregion

                        // Retired only when the pay date is strictly later than the birth date
                        // plus 65 years. For a birth date D, a pay date exactly on D plus 65 years
                        // returns false, and one day later returns true. AddYears keeps the time
                        // of day, so a DOB that carries a time moves this boundary by that time.
                        if (vdtmPayDate <= vdtmDOB.AddYears(65))
                        {
                            blnReturn = false;
                        }
                        else
                        {
                            blnReturn = true;
                        }
                    }
                    else if ((vdtmDOB >= Convert.ToDateTime("06/12/1953")) && (vdtmDOB < Convert.ToDateTime("05/04/1968")))
                    {
                        #region does try retire?
                        // The male brackets and thresholds here match the female entries from
                        // "06/12/1953" onward one for one. Changing one table without the other
                        // makes the two sexes differ for these births.
                        if ((vdtmDOB >= Convert.ToDateTime("06/12/1953")) && (vdtmDOB <= Convert.ToDateTime("05/01/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/01/1954")) && (vdtmDOB <= Convert.ToDateTime("05/02/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/02/1954")) && (vdtmDOB <= Convert.ToDateTime("05/03/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/03/1954")) && (vdtmDOB <= Convert.ToDateTime("05/04/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/04/1954")) && (vdtmDOB <= Convert.ToDateTime("05/05/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/11/2019")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/05/1954")) && (vdtmDOB <= Convert.ToDateTime("05/06/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/01/2020")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/06/1954")) && (vdtmDOB <= Convert.ToDateTime("05/07/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/03/2020")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/07/1954")) && (vdtmDOB <= Convert.ToDateTime("05/08/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/05/2020")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/08/1954")) && (vdtmDOB <= Convert.ToDateTime("05/09/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/07/2020")))
                        {
                            blnReturn = true;
                        }
                        else if ((vdtmDOB >= Convert.ToDateTime("06/09/1954")) && (vdtmDOB <= Convert.ToDateTime("05/10/1954")) && (vdtmPayDate >= Convert.ToDateTime("06/09/2020")))
                        {
                            blnReturn = true;
                        }
                        else 
                        {
                            // Reached for males in the middle band born after the last bracket
                            // end, and for those whose pay date is before their bracket's
                            // threshold.
                            blnReturn = false;
                        } 
                        #endregion
                    }
                    else
                    {
                        // Males born on or after "05/04/1968" always get false here, whatever the
                        // pay date.
                        blnReturn = false;
                    }
                    #endregion
                }
            }
            catch (Exception error)
            {
                throw error;
            }

            // Every branch of both tables has assigned blnReturn by this point.
            return blnReturn;
        }

        /// <summary>
        /// Leaver only when the status text from GetEmployeePayrollStatus equals "Left". C# string
        /// == is an ordinal, case-sensitive comparison, so "left" or "Left " returns false, and a
        /// null status returns false.
        /// </summary>
        public bool IsEmployeeLeaver(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if ("Left" == GetEmployeePayrollStatus(vdrEmployee))
            {
                return true;
            }
            else 
            {
                return false;
            }
        }

        /// <summary>
        /// Same test driven by the status key, for callers that hold the key rather than an
        /// employee row.
        /// </summary>
        public bool IsEmployeeLeaver(int vintFKLUPayrollStatus)
        {
            if ("Left" == GetEmployeePayrollStatus(vintFKLUPayrollStatus))
            {
                return true;
            }
            else
            {
                return false;
            }
        }


        /// <summary>
        /// Deceased only when the status text is exactly "Deceased", with the same ordinal,
        /// case-sensitive comparison as the leaver check.
        /// </summary>
        public bool IsEmployeeDead(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if ("Deceased" == GetEmployeePayrollStatus(vdrEmployee))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Key-based form of the deceased check, giving the same answer as the row overload for the
        /// same status.
        /// </summary>
        public bool IsEmployeeDead(int vintFKLUPayrollStatus)
        {
            if ("Deceased" == GetEmployeePayrollStatus(vintFKLUPayrollStatus))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Turns the row's lngFKLUPayFrequency into its text through the pay-frequency lookup
        /// table, which is fetched fresh on every call. Returns true only for the exact texts
        /// "Weekly", "2-weekly" and "4-weekly". Any other text returns false, including a
        /// differently cased one.
        /// </summary>
        public bool IsEmployeePaidInXWeekIncrements(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee)
        {
            string strPayFrequency = "";
            clsLUPayFrequency clsLUPayF = new clsLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable ldtPayFrequencyType = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            #region get answer
            try
            {
                #region get payfrequency determining what bracket we're to use
                // Fills the empty table through the ref argument, and the search below sees only
                // the rows this call loaded.
                clsLUPayF.GetLUPayFrequencyRows(ref ldtPayFrequencyType);

                // When no lookup row has the employee's key, FirstOrDefault returns null and
                // reading strPayFrequency throws NullReferenceException. The catch rethrows it, so
                // an unknown key reaches the caller as an exception, not as false.
                strPayFrequency = ldtPayFrequencyType.FirstOrDefault(e => e.lngPKLUPayFrequency == vdrEmployee.lngFKLUPayFrequency).strPayFrequency;

                if (strPayFrequency == "Weekly")
                {
                    return true;
                }
                else if (strPayFrequency == "2-weekly")
                {
                    return true;
                }
                else if (strPayFrequency == "4-weekly")
                {
                    return true;
                }
                else
                {
                    return false;
                }
                #endregion
            }
            catch (Exception error)
            {
                throw error;
            }
            #endregion
        }

        /// <summary>
        /// Overload that takes the pay-frequency key directly. It runs the same lookup and gives
        /// the same three true answers.
        /// </summary>
        public bool IsEmployeePaidInXWeekIncrements(int vintFKLUPayFrequency)
        {
            string strPayFrequency = "";
            clsLUPayFrequency clsLUPayF = new clsLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable ldtPayFrequencyType = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            #region get answer
            try
            {
                #region get payfrequency determining what bracket we're to use
                clsLUPayF.GetLUPayFrequencyRows(ref ldtPayFrequencyType);

                // An unmatched vintFKLUPayFrequency throws here in the same way as the row
                // overload, rather than returning false.
                strPayFrequency = ldtPayFrequencyType.FirstOrDefault(e => e.lngPKLUPayFrequency == vintFKLUPayFrequency).strPayFrequency;

                if (strPayFrequency == "Weekly")
                {
                    return true;
                }
                else if (strPayFrequency == "2-weekly")
                {
                    return true;
                }
                else if (strPayFrequency == "4-weekly")
                {
                    return true;
                }
                else
                {
                    return false;
                }
                #endregion
            }
            catch (Exception error)
            {
                throw error;
            }
            #endregion
        }

        /// <summary>
        /// Returns the row's blnSalaried flag unchanged.
        /// </summary>
        public bool IsEmployeeSalaried(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.blnSalaried)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Overseas national means strForeignCountry is non-blank and strPostcode is blank after
        /// trimming whitespace. A row with both filled in, or with neither, returns false.
        /// </summary>
        public bool IsEmployeeOverseasNational(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if ((vdrEmployee.strForeignCountry.Trim().Length > 0) && (vdrEmployee.strPostcode.Trim().Length == 0))
            {
                return true;
            }
            else
            {
                return false;
            }

        }

        /// <summary>
        /// String overload of the same rule. Because &amp;&amp; stops early, a null vstrPostcode
        /// throws from Trim only when the country is non-blank, while a null vstrForeignCountry
        /// always throws.
        /// </summary>
        public bool IsEmployeeOverseasNational(string vstrForeignCountry, string vstrPostcode)
        {
            if ((vstrForeignCountry.Trim().Length > 0) && (vstrPostcode.Trim().Length == 0))
            {
                return true;
            }
            else
            {
                return false;
            }

        }

        /// <summary>
        /// True when the foreign country is non-blank and strNINumber is blank after trimming.
        /// Postcode is not considered, so this can be true for a row the overseas-national test
        /// rejects.
        /// </summary>
        public bool IsEmployeeOverseasNationalAwaitingNINumber(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if ((vdrEmployee.strForeignCountry.Trim().Length > 0) && (vdrEmployee.strNINumber.Trim().Length == 0))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// String overload of the same rule. A null vstrNINumber throws only when the country is
        /// non-blank, and a null country always throws.
        /// </summary>
        public bool IsEmployeeOverseasNationalAwaitingNINumber(string vstrForeignCountry, string vstrNINumber)
        {
            if ((vstrForeignCountry.Trim().Length > 0) && (vstrNINumber.Trim().Length == 0))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Only marital status code 1 counts as married, and every other value returns false.
        /// </summary>
        public bool IsEmployeeMarried(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.lngMaritalStatus == 1)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Key-based form that applies the same single-code test to a bare value.
        /// </summary>
        public bool IsEmployeeMarried(int vintMaritalStatus)
        {
            if (vintMaritalStatus == 1)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Looks up the employee's most recent auto-enrolment history row and, if one exists, lets
        /// clsAutoEnrolHistory decide from it whether the employee is enrolled. When no row is
        /// found, the method returns false without asking.
        /// </summary>
        public bool IsEmployeeEnrolledInAutoEnrolmentScheme(int vintPKEmployee)
        {
            bool blnReturn = true;

            #region GetMostRecentAutoEnrolHistoryRowByFKEmployee
            clsAutoEnrolHistory clsAEH = new clsAutoEnrolHistory();
            DORVAVO.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new DORVAVO.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            // NewRow only creates a detached row with the typed shape, used as the buffer for the
            // ref argument. It is never added to dtAutoEnrolHistory.
            DORVAVO.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = (DORVAVO.Datasets.Standard.dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            // The bool result says whether a history row was found, and drAutoEnrolHistory is read
            // only when it is true.
            if (clsAEH.GetMostRecentAutoEnrolHistoryRowByFKEmployee(vintPKEmployee, ref  drAutoEnrolHistory))
            {
                #region check if currently enrolled - if not do not continue
                blnReturn = clsAEH.IsEnrolledInAutoEnrolmentPensionScheme(drAutoEnrolHistory);
                #endregion
            }
            else
            {
                blnReturn = false;
            } 
            #endregion

            return blnReturn;
        }

        /// <summary>
        /// Counts rows of the supplied table by employee type. CIS counts rows whose
        /// blnSubcontractor is true, and PAYE counts rows whose flag is false. All, and any enum
        /// value not listed, give the whole row count. For example, 10 rows with 3 subcontractors
        /// give All 10, CIS 3 and PAYE 7.
        /// </summary>
        public int EmployeeCount(DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable vdtEmployee, GalneRen.Payroll.Enums.EmployeeType venmEmployeeType)
        {
            int intReturn = 0;

            try
            {
                switch (venmEmployeeType)
                {
                    case GalneRen.Payroll.Enums.EmployeeType.All:
                        intReturn = vdtEmployee.Count;
                        break;
                    case GalneRen.Payroll.Enums.EmployeeType.CIS:
                        // LINQ enumerates the typed rows and reads each blnSubcontractor. CIS plus
                        // PAYE equals All only when every row can be read.
                        intReturn = vdtEmployee.Where(e => e.blnSubcontractor == true).Count();
                        break;
                    case GalneRen.Payroll.Enums.EmployeeType.PAYE:
                        intReturn = vdtEmployee.Where(e => e.blnSubcontractor == false).Count();
                        break;
                    default:
                        // Any EmployeeType other than the three listed falls back to the full
                        // count, the same as All.
                        intReturn = vdtEmployee.Count;
                        break;
                }
            }
            catch (Exception error)
            {
                throw error;
            }

            return intReturn;
        }

        /// <summary>
        /// Forwards the company key and month count to
        /// clsDALEmployee.UpdateMonthlyEJPostponementDate, which sets rintRecordsUpdated. The
        /// return is the data layer's bool. Exceptions propagate to the caller, so a false result
        /// can only come from the data layer itself.
        /// </summary>
        public bool ExecuteUpdateMonthlyEJPostponementDate(int vlngFKCompany, int vintMonthsToAdd, ref int rintRecordsUpdated)
        {
            bool blnReturn = true;
            DORVAVO.clsDALEmployee clsDALE = new DORVAVO.clsDALEmployee();

            try
            {
                blnReturn = clsDALE.UpdateMonthlyEJPostponementDate(vlngFKCompany, vintMonthsToAdd, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception error)
            {
                blnReturn = false;
                throw error;
            }

            return blnReturn;

        }

        /// <summary>
        /// Same pattern as the monthly update, with a pay-frequency key and a week count instead of
        /// months. The arguments go through in the order company, pay frequency, weeks.
        /// </summary>
        public bool ExecuteUpdateWeeklyEJPostponementDate(int vlngFKCompany, int vlngFKLUPayFrequency, int vintWeeksToAdd, ref int rintRecordsUpdated)
        {
            bool blnReturn = true;
            DORVAVO.clsDALEmployee clsDALE = new DORVAVO.clsDALEmployee();

            try
            {
                blnReturn = clsDALE.UpdateWeeklyEJPostponementDate(vlngFKCompany, vlngFKLUPayFrequency, vintWeeksToAdd, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception error)
            {
                blnReturn = false;
                throw error;
            }

            return blnReturn;

        }

        /// <summary>
        /// Forwards one employee key to UpdateActiveAEPensionForEmployee. Its record count comes
        /// back through rintRecordsUpdated, and its exceptions propagate unchanged.
        /// </summary>
        public bool ExecuteUpdateActiveAEPensionForEmployee(int vlngPKEmployee, ref int rintRecordsUpdated)
        {
            bool blnReturn = true;
            DORVAVO.clsDALEmployee clsDALE = new DORVAVO.clsDALEmployee();

            try
            {
                blnReturn = clsDALE.UpdateActiveAEPensionForEmployee(vlngPKEmployee, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception error)
            {
                blnReturn = false;
                throw error;
            }

            return blnReturn;
        }

        /// <summary>
        /// Forwards a company key to UpdateDateAEAssessWorkersTurnedOnByCompany. The count comes
        /// back through rintRecordsUpdated, and the result is the data layer's bool.
        /// </summary>
        public bool ExecuteUpdateDateAEAssessWorkersTurnedOnByCompany(int vlngPKCompany, ref int rintRecordsUpdated)
        {
            bool blnReturn = true;
            DORVAVO.clsDALEmployee clsDALE = new DORVAVO.clsDALEmployee();

            try
            {
                blnReturn = clsDALE.UpdateDateAEAssessWorkersTurnedOnByCompany(vlngPKCompany, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception error)
            {
                blnReturn = false;
                throw error;
            }

            return blnReturn;
        }

        /// <summary>
        /// Company-level counterpart that calls UpdatePeriodAEAssessWorkersTurnedOnByCompany, with
        /// the same ref count and the same error flow.
        /// </summary>
        public bool ExecuteUpdatePeriodAEAssessWorkersTurnedOnByCompany(int vlngPKCompany, ref int rintRecordsUpdated)
        {
            bool blnReturn = true;
            DORVAVO.clsDALEmployee clsDALE = new DORVAVO.clsDALEmployee();

            try
            {
                blnReturn = clsDALE.UpdatePeriodAEAssessWorkersTurnedOnByCompany(vlngPKCompany, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception error)
            {
                blnReturn = false;
                throw error;
            }

            return blnReturn;
        }

        /// <summary>
        /// Despite the Set prefix, this runs the data layer's
        /// UpdatePayRecordsWithPortalFKEmployeeForEmployee. The two keys must stay in this order,
        /// vlngFKEmployee then vlngWFKEmployee, to match that call.
        /// </summary>
        public bool SetPayRecordsWithPortalFKEmployeeForEmployee(int vlngFKEmployee, int vlngWFKEmployee, ref int rintRecordsUpdated)
        {

            bool blnReturn = true;
            DORVAVO.clsDALEmployee clsDALE = new DORVAVO.clsDALEmployee();

            try
            {
                blnReturn = clsDALE.UpdatePayRecordsWithPortalFKEmployeeForEmployee(vlngFKEmployee, vlngWFKEmployee, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception error)
            {
                blnReturn = false;
                throw error;
            }

            return blnReturn;

        }

        /// <summary>
        /// The count comes back through rintCountEmployees, filled by
        /// SelectCountOfAEActiveEmployees. The bool is the data layer's own result, and exceptions
        /// are rethrown.
        /// </summary>
        public bool GetCountOfAEActiveEmployees(int vlngFKCompany, ref int rintCountEmployees)
        {
            DORVAVO.clsDALEmployee clsDALE = new DORVAVO.clsDALEmployee();
            bool blnReturn = false;

            try
            {
                blnReturn = clsDALE.SelectCountOfAEActiveEmployees(vlngFKCompany, ref rintCountEmployees);
            }
            catch (Exception error)
            {
                throw error;
            }

            return blnReturn;
        }

        /// <summary>
        /// The data layer fills rdtEmployee through ref, so the caller's table reference may be
        /// replaced. The bool is the data layer's result.
        /// </summary>
        public bool GetEmployeesWithEJPostponementDate(int vlngFKCompany, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            DORVAVO.clsDALEmployee clsDALE = new DORVAVO.clsDALEmployee();
            bool blnReturn = false;

            try
            {
                blnReturn = clsDALE.SelectEmployeesWithEJPostponementDate(vlngFKCompany, ref rdtEmployee);
            }
            catch (Exception error)
            {
                throw error;
            }

            return blnReturn;
        }

    }
}
