using System;
using System.Linq;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using DraleRix.Payroll;
using System.Data.SqlClient;

namespace OBROTOR
{
    public partial class clsPay
    {
        //Instance variables.
        private int mintFKLUPayFrequency;

        public int FKLUPayFrequency
        {
            get { return mintFKLUPayFrequency; }
            set { mintFKLUPayFrequency = value; }
        }

        private int mintFKCompany;

        public int FKCompany
        {
            get { return mintFKCompany; }
            set { mintFKCompany = value; }
        }

        private int mintFKDivision;

        public int FKDivision
        {
            get { return mintFKDivision; }
            set { mintFKDivision = value; }
        }

        private int mintFKDepartment;

        public int FKDepartment
        {
            get { return mintFKDepartment; }
            set { mintFKDepartment = value; }
        }

        private int mintFKLocation;

        public int FKLocation
        {
            get { return mintFKLocation; }
            set { mintFKLocation = value; }
        }

        private int mintPKEmployee;

        public int PKEmployee
        {
            get { return mintPKEmployee; }
            set { mintPKEmployee = value; }
        }

        #region private bool GetMostPopularPayPeriod(ref dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod)

        //<summary>
        //This method gets the Pay Period key.
        //<summary>
        //<param name="rdtPayMostPopularPayPeriod">Returns typed dataset of PayMostPopularPayPeriod data.<param> 
        //<returns>Boolean indicating if the row was successfully retrieved or not.<returns>
        private bool GetMostPopularPayPeriod(ref dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod)
        {
            //locals
            bool blnCheck = true;  //Boolean indicating if the rows were successfully retrieved or not
            clsDALPay clsDALPay = new clsDALPay(); //Instantiate the DAL class

            try
            {
                //Gets the all LASTPAYWM according to Frequency Payment and Paypoint
                blnCheck = clsDALPay.SelectMostPopularPayPeriod(ref rdtPayMostPopularPayPeriod,
                                                                 FKLUPayFrequency, FKCompany, FKDivision,
                                                                 FKDepartment, FKLocation, PKEmployee);

            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        #region private bool GetMostPopularPayPeriod(ref dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod, int vintFKCompany)

        //<summary>
        //This method gets the Pay Period key.
        //<summary>
        //<param name="rdtPayMostPopularPayPeriod">Returns typed dataset of PayMostPopularPayPeriod data.<param> 
        //<returns>Boolean indicating if the row was successfully retrieved or not.<returns>
        private bool GetMostPopularPayPeriod(ref dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod, int vintFKCompany)
        {
            //locals
            bool blnCheck = true;  //Boolean indicating if the rows were successfully retrieved or not
            clsDALPay clsDALPay = new clsDALPay(); //Instantiate the DAL class

            try
            {
                //Gets the all LASTPAYWM corresponding to a Company according to the Frequency Payment and Paypoint
                FKCompany = vintFKCompany;
                blnCheck = clsDALPay.SelectMostPopularPayPeriod(ref rdtPayMostPopularPayPeriod,
                                                                FKLUPayFrequency, FKCompany, FKDivision,
                                                                FKDepartment, FKLocation, PKEmployee);

            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        #region public bool GetMostPopularPayPeriod(ref int rintMostPopularPayPeriod, clsSelection vobjSelection)

        /// <summary>
        /// Builds the filter from the selection, resolves the pay frequency key, and returns the
        /// LastPayWM of the first row returned by the data layer in rintMostPopularPayPeriod.
        /// </summary>
        public bool GetMostPopularPayPeriod(ref int rintMostPopularPayPeriod, clsSelection vobjSelection)
        {
            //locals
            bool blnCheck = false; //Boolean indicating if the rows were successfully retrieved or not
            clsPay clsPay = new clsPay(); //Instantiate the BLL class
            

            //PayMostPopularPayPeriod Dataset
            dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod = new dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable();
            
            //LUPayFrequency Dataset
            dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodRow rdrPayMostPopularPayPeriod;
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow rdrLUPayFrequencyKeyFields;
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequencyKeyFields = new dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
            
            clsPayFrequency clsPayFrequency = new clsPayFrequency();
            string strPayFrequency = "";

            try
            {
                //Get the values from the selection
                clsPay.FKCompany = vobjSelection.intFKCompany;
                clsPay.FKDepartment = vobjSelection.intFKDepartment;
                clsPay.FKDivision = vobjSelection.intFKDivision;
                clsPay.FKLocation = vobjSelection.intFKLocation;
                clsPay.PKEmployee = vobjSelection.intPKEmployee;

                //Get the relevant PayFrequency key.
                //Putting the Frequency Payment according to the enum passed
                clsPayFrequency.GetPayFrequencyDescriptionFromEnum(vobjSelection.enmPayFrequency, ref strPayFrequency);

                // Only the first matching row is used. When no key is found for the description,
                // key 1 is used as the default.
                if (clsLUPayFrequency.GetPKFromDescription(ref rdtLUPayFrequencyKeyFields, strPayFrequency))
                {
                    rdrLUPayFrequencyKeyFields = (dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)rdtLUPayFrequencyKeyFields.Rows[0];
                    clsPay.FKLUPayFrequency = rdrLUPayFrequencyKeyFields.lngPKLUPayFrequency;
                }
                else
                {
                    //Return a default value of 1 when the pay frequency being passed is None
                    clsPay.FKLUPayFrequency = 1;
                }

                // The result flag comes from the data layer call. The output value is only set
                // when a row comes back, so with no rows the caller's value stays unchanged even
                // when the flag is true.
                blnCheck = clsPay.GetMostPopularPayPeriod(ref rdtPayMostPopularPayPeriod);
                if (rdtPayMostPopularPayPeriod.Rows.Count > 0)
                {
                    rdrPayMostPopularPayPeriod = (dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodRow)rdtPayMostPopularPayPeriod.Rows[0];
                    // Row 0 is taken as the most common period, so the data layer is relied on to
                    // return rows in that order.
                    rintMostPopularPayPeriod = rdrPayMostPopularPayPeriod.lngLastPayWM;
                }

            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        #region public bool GetRowsByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref dstPay.tblPayDataTable rdtPay)

        //<summary>
        //This method gets all rows for a given FK and TaxWM.
        //<summary>
        //<param name="rdtPay">Returns typed dataset of Pay data.<param> 
        //<returns>Boolean indicating if the row was successfully retrieved or not.<returns>
        public bool GetRowsByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref dstPay.tblPayDataTable rdtPay)
        {
            //Locals
            //Boolean indicating if the rows were successfully retrieved or not
            bool blnCheck = true;

            //Instantiate DAL class.
            clsDALPay clsDAL = new clsDALPay();

            try
            {
                //Select Row.
                blnCheck = clsDAL.SelectByFKLUPayFrequencyAndTaxWM(vintFK, vintTaxWM, ref rdtPay);
                
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //return indicating if the rows were successfully retrieved or not.
            return blnCheck;
        }

        #endregion

        #region public bool UpdatePensionContributionSubmissionStatusByPensionFundAndFKLUPayFrequencyAndTaxWM(int vintFKPensionFund, int vintFKLUPayfrequency, int vintTaxWM, SubmissionStatus venmSubmissionStatus)

        //<summary>
        //This method udpates the submission status by a given pension fund and TaxWM.
        //<summary>
        //<param name="vintFKPensionFund">PKPensionFund to update status<param> 
        //<param name="vintFKLUPayFrequency">FKLUPayFrequency to update status on<param>         
        //<param name="vintTaxWM">TaxWM to update status on<param>         
        //<param name="venmSubmissionStatus">New submission status to set<param>         
        //<returns>Boolean indicating if the row was successfully updated or not.<returns>
        public bool UpdatePensionContributionSubmissionStatusByPensionFundAndFKLUPayFrequencyAndTaxWM(int vintFKPensionFund, int vintFKLUPayfrequency, int vintTaxWM, DraleRix.Payroll.Enums.SubmissionStatus venmSubmissionStatus)
        {
            //Local variables.
            //Boolean indicating if the rows were successfully updated or not
            bool blnCheck = true;

            //Instantiate DAL class.
            clsDALPay clsDAL = new clsDALPay();

            try
            {
                //Update the status.
                blnCheck = clsDAL.UpdatePensionContributionSubmissionStatusByPensionFundAndFKLUPayFrequencyAndTaxWM(vintFKPensionFund, vintFKLUPayfrequency, vintTaxWM, venmSubmissionStatus);
                
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //return indicating if the rows were successfully retrieved or not.
            return blnCheck;
        }

        #endregion

        #region public bool GetRowsStatusClosedByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref dstPay.tblPayDataTable rdtPay)

        //<summary>
        //This method gets all rows for a given FK and TaxWM.
        //<summary>
        //<param name="rdtPay">Returns typed dataset of Pay data.<param> 
        //<returns>Boolean indicating if the row was successfully retrieved or not.<returns>
        public bool GetRowsStatusClosedByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref dstPay.tblPayDataTable rdtPay)
        {
            //Locals
            //Boolean indicating if the rows were successfully retrieved or not
            bool blnCheck = true;

            //Instantiate DAL class.
            clsDALPay clsDAL = new clsDALPay();

            try
            {
                //Select Row.
                blnCheck = clsDAL.SelectStatusClosedByFKLUPayFrequencyAndTaxWM(vintFK, vintTaxWM, ref rdtPay);
                
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //return indicating if the rows were successfully retrieved or not.
            return blnCheck;
        }

        #endregion

        #region public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime rdtmPayslipDateStart, ref DateTime dtmPayslipDate)

        //<summary>
        //This method returns the start date, end date, payslip start date and payslip date of a company pay period given the pay frequency, pay period number and Company.
        //<summary>
        //<param name="vintPKCompany">Company.<param> 
        //<param name="vintPeriodNumber">Period number.<param> 
        //<param name="strPayFrequency">Pay frequency.<param> 
        //<param name="dtmStartDate">Returns a DateTime representing the start date of the pay period.<param> 
        //<param name="dtmEndDate">Returns a DateTime representing the end date of the pay period.<param> 
        //<param name="rdtmPayslipDateStart">Returns a DateTime representing the start date of the calendar days in the pay period.  Should match the pay date.<param>
        //<param name="dtmPayslipDate">Returns a DateTime representing the payslip date of the pay period.  Should match the pay date.<param> 
        //<returns>>A check indicating if the query returned an error or not.<returns>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime rdtmPayslipDateStart, ref DateTime dtmPayslipDate)
        {
            //locals
            //Boolean indicating if the rows were successfully retrieved or not
            bool blnCheck = true;

            //LUPayFrequency Dataset
            dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            //CompanyMonths Dataset
            dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();

            //CompanyWeeks Dataset
            dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek clsCompanyWeek = new clsCompanyWeek();

            //CompanyTwoWeeks Dataset
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek clsCompanyTwoWeek = new clsCompanyTwoWeek();

            //CompanyFourWeeks Dataset
            dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek clsCompanyFourWeek = new clsCompanyFourWeek();

            //Integer to hold the number of days in a month.
            int intDaysInAMonth = 0;

            try
            {
                // The pay frequency must match one of these case labels exactly, including case.
                // Any other string leaves every ref date unchanged while the method still returns
                // true.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnCheck = clsCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref rdtCompanyWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            // Row 0 is read only when the lookup reported success. An empty table
                            // with a true result would throw here, and that exception is thrown
                            // back to the caller.
                            dtmStartDate = rdtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = rdtCompanyWeek[0].dtmPayDate;
                            // The payslip window is 7 days counted back from the pay date and
                            // includes it, so a pay date of the 7th gives a start of the 1st.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-6);  //There are 7 days in the week so minus 6 days from the pay date to get to the start.
                        }
                        break;
                    case "2-weekly":
                        blnCheck = clsCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref rdtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyTwoWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = rdtCompanyTwoWeek[0].dtmPayDate;
                            // The payslip window is 14 days counted back from the pay date and
                            // includes it.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-13);  //There are 14 days in the 2 week week so minus 13 days from the pay date to get to the start.
                        }
                        break;
                    case "4-weekly":
                        blnCheck = clsCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref rdtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyFourWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = rdtCompanyFourWeek[0].dtmPayDate;
                            // The payslip window is 28 days counted back from the pay date and
                            // includes it.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-27);  //There are 28 days in the 4 week period so minus 27 days from the pay date to get to the start.
                        }
                        break;
                    case "Monthly":
                        blnCheck = clsCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref rdtCompanyMonth, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = rdtCompanyMonth[0].dtmMonthEndDate;
                            dtmPayslipDate = rdtCompanyMonth[0].dtmPayDate;
                            intDaysInAMonth = System.DateTime.DaysInMonth(dtmPayslipDate.Year, dtmPayslipDate.Month);
                            // The payslip start is the pay date less the length of the calendar
                            // month the pay date falls in, plus one day. For example, a pay date
                            // of 30 April (30 days) gives a start of 1 April, and a pay date of 28
                            // February in a 29-day year gives a start of 31 January.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-intDaysInAMonth + 1); //Use the number of days the month to get number of days since payday.
                        }
                        break;
                }
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }            

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        #region public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime dtmPayslipDate)

        //<summary>
        //This method returns the start date, end date and payslip date of a company pay period given the pay frequency, pay period number and Company.
        //<summary>
        //<param name="vintPKCompany">Company.<param> 
        //<param name="vintPeriodNumber">Period number.<param> 
        //<param name="strPayFrequency">Pay frequency.<param> 
        //<param name="dtmStartDate">Returns a DateTime representing the start date of the pay period.<param> 
        //<param name="dtmEndDate">Returns a DateTime representing the end date of the pay period.<param> 
        //<param name="dtmPayslipDate">Returns a DateTime representing the payslip date of the pay period.  Should match the pay date.<param> 
        //<returns>>A check indicating if the query returned an error or not.<returns>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate, ref DateTime dtmPayslipDate)
        {
            //locals
            //Boolean indicating if the rows were successfully retrieved or not
            bool blnCheck = true;

            //LUPayFrequency Dataset
            dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            //CompanyMonths Dataset
            dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();

            //CompanyWeeks Dataset
            dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek clsCompanyWeek = new clsCompanyWeek();

            //CompanyTwoWeeks Dataset
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek clsCompanyTwoWeek = new clsCompanyTwoWeek();

            //CompanyFourWeeks Dataset
            dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek clsCompanyFourWeek = new clsCompanyFourWeek();

            try
            {
                // Unmatched frequency strings leave the dates untouched and the method returns
                // true.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnCheck = clsCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref rdtCompanyWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = rdtCompanyWeek[0].dtmPayDate;
                        }
                        break;
                    case "2-weekly":
                        blnCheck = clsCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref rdtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyTwoWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = rdtCompanyTwoWeek[0].dtmPayDate;
                        }
                        break;
                    case "4-weekly":
                        blnCheck = clsCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref rdtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyFourWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = rdtCompanyFourWeek[0].dtmPayDate;
                        }
                        break;
                    case "Monthly":
                        blnCheck = clsCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref rdtCompanyMonth, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = rdtCompanyMonth[0].dtmMonthEndDate;
                            dtmPayslipDate = rdtCompanyMonth[0].dtmPayDate;
                        }
                        break;
                }
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        #region public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)

        //<summary>
        //This method returns the start date and end date of a company pay period given the pay frequency, pay period number and Company.
        //<summary>
        //<param name="vintPKCompany">Company.<param> 
        //<param name="vintPeriodNumber">Period number.<param> 
        //<param name="strPayFrequency">Pay frequency.<param> 
        //<param name="dtmStartDate">Returns a DateTime representing the start date of the pay period.<param> 
        //<param name="dtmEndDate">Returns a DateTime representing the end date of the pay period.<param>
        //<returns>>A check indicating if the query returned an error or not.<returns>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            //locals
            //Boolean indicating if the rows were successfully retrieved or not
            bool blnCheck = true;

            //LUPayFrequency Dataset
            dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            //CompanyMonths Dataset
            dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();

            //CompanyWeeks Dataset
            dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
            clsCompanyWeek clsCompanyWeek = new clsCompanyWeek();

            //CompanyTwoWeeks Dataset
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            clsCompanyTwoWeek clsCompanyTwoWeek = new clsCompanyTwoWeek();

            //CompanyFourWeeks Dataset
            dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek = new dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            clsCompanyFourWeek clsCompanyFourWeek = new clsCompanyFourWeek();

            try
            {
                // Unmatched frequency strings leave the dates untouched and the method returns
                // true.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        blnCheck = clsCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref rdtCompanyWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyWeek[0].dtmWeekEndDate;
                        }
                        break;
                    case "2-weekly":
                        blnCheck = clsCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref rdtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyTwoWeek[0].dtmWeekEndDate;
                        }
                        break;
                    case "4-weekly":
                        blnCheck = clsCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref rdtCompanyFourWeek, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = rdtCompanyFourWeek[0].dtmWeekEndDate;
                        }
                        break;
                    case "Monthly":
                        blnCheck = clsCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref rdtCompanyMonth, vintPKCompany, vintPeriodNumber);
                        if (blnCheck)
                        {
                            dtmStartDate = rdtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = rdtCompanyMonth[0].dtmMonthEndDate;
                        }
                        break;
                }
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        #region public bool GetStartAndEndOfTaxPeriod(int vintTaxWM, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)

        //<summary>
        //This method returns the start date, end date of the tax period given the pay frequency, tax week and month number.
        //<summary>
        //<param name="vintTaxWM">TaxWM or TaxMonth.<param> 
        //<param name="strPayFrequency">Pay frequency.<param> 
        //<param name="dtmStartDate">Returns a DateTime representing the start date of the tax period.<param> 
        //<param name="dtmEndDate">Returns a DateTime representing the end date of the tax period.<param>
        //<returns>>A check indicating if the query returned an error or not.<returns>
        public bool GetStartAndEndOfTaxPeriod(int vintTaxWM, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            //Locals
            //Boolean indicating if the rows were successfully retrieved or not
            bool blnCheck = true;

            //LUPayFrequency Dataset
            dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // Quarterly, half-yearly and annual use the same tax month calculation as monthly,
                // so the given value is treated as a single tax month. Unmatched strings leave the
                // dates untouched and return true.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        // The increment passed is the number of weeks in the pay period, which
                        // sets how far back the start lies from the end of the given week.
                        dtmStartDate = GetStartOfTaxWeek(1, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;
                    case "2-weekly":
                        dtmStartDate = GetStartOfTaxWeek(2, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;
                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;
                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                    case "Quarterly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                   case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                }
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        #region public bool GetStartAndEndOfTaxPeriod(dstPay.tblPayRow vdrPay, ref DateTime dtmStartDate, ref DateTime dtmEndDate)

        //<summary>
        //This method returns the start date, and end date of the tax period given a Pay row.
        //<summary>
        //<param name="vdrPay">Pay row holding the pay frequency and tax week or month.<param> 
        //<param name="dtmStartDate">Returns a DateTime representing the start date of the tax period.<param> 
        //<param name="dtmEndDate">Returns a DateTime representing the end date of the tax period.<param>
        //<returns>>A check indicating if the query returned an error or not.<returns>
        public bool GetStartAndEndOfTaxPeriod(dstPay.tblPayRow vdrPay, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            //Locals
            //Boolean indicating if the rows were successfully retrieved or not
            bool blnCheck = true;

            //LUPayFrequency Dataset
            dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            try
            {
                //Get the payfrequency string.
                blnCheck = clsLUPayFrequency.GetLUPayFrequencyRow(vdrPay.lngFKLUPayFrequency, ref rdtLUPayFrequency);

                // A pay row with an unknown frequency key matches no case, and false is returned.
                switch (blnCheck ? rdtLUPayFrequency[0].strPayFrequency : "")
                {
                    case "Weekly":
                        dtmStartDate = GetStartOfTaxWeek(1, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;
                    case "2-weekly":
                        dtmStartDate = GetStartOfTaxWeek(2, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;
                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;
                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                    case "Quarterly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                    case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                }
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        #region public bool GetStartAndEndOfTaxPeriod(bool blnNextTaxYear, int vintTaxWM, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)

        //<summary>
        //This method returns the start date, end date of the tax period given the pay frequency, tax week and month number.
        //<summary>
        //<param name="blnNextTaxYear">Flag indicating a request for the next tax year.<param> 
        //<param name="vintTaxWM">TaxWM or TaxMonth.<param> 
        //<param name="strPayFrequency">Pay frequency.<param> 
        //<param name="dtmStartDate">Returns a DateTime representing the start date of the tax period.<param> 
        //<param name="dtmEndDate">Returns a DateTime representing the end date of the tax period.<param> 
        //<returns>>A check indicating if the query returned an error or not.<returns>
        public bool GetStartAndEndOfTaxPeriod(bool blnNextTaxYear, int vintTaxWM, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            //Locals
            //Boolean indicating if the rows were successfully retrieved or not
            bool blnCheck = true;

            //LUPayFrequency Dataset
            dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // The next-year flag is passed through to each helper, which then treats the given
                // value as counting on from the current tax year.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        dtmStartDate = GetStartOfTaxWeek(1, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;
                    case "2-weekly":
                        dtmStartDate = GetStartOfTaxWeek(2, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;
                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;
                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;
                    case "Quarterly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;
                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;
                    case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;
                }
            }
            catch (SqlException exceptionSQL)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw exceptionSQL;
            }
            catch (Exception ex)
            {
                //Return false
                blnCheck = false;
                //A data access layer error has occurred.
                throw ex;
            }

            //Return the check indicating if the rows were successfully retrieved or not
            return blnCheck;
        }

        #endregion

        //
        //private methods
        //
        #region private DateTime GetStartOfTaxWeek(int vintIncrement, int vintTaxWM, bool blnNextTaxYear)

        //<summary>
        //This method gets the start date of the pay period given a tax week. Assumes taxweek passed is the start of the pay period
        //<summary>
        //<param name="vintIncrement">Interval of the pay period - 1 = weekly, 2 = 2-weekly, 4 = 4-weekly.<param>
        //<param name="vintTaxWM">Tax Week.<param> 
        //<param name="blnNextTaxYear">Flag indicating a request for the next tax year.<param> 
        //<returns>DateTime representing the start of the tax week..<returns>
        private DateTime GetStartOfTaxWeek(int vintIncrement, int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime dtmTaxWeekStartDate;

            //locals
            if (blnNextTaxYear)
            {
                dtmTaxWeekStartDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1);
                // For the next tax year the week number counts on from the current year, so 52 is
                // taken off before the offset is applied. For example, week 53 becomes week 1 of
                // the following year. A value of 52 or less gives a zero or negative week and a
                // date before the next year's start.
                vintTaxWM = vintTaxWM - 52;
            }
            else
            {
                dtmTaxWeekStartDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            }

            // Result is the tax year start plus (TaxWM - increment) weeks, so the start is found
            // by stepping back one whole pay period from the end of the given week. For example,
            // weekly tax week 1 gives the tax year start itself (1*7 - 1*7 = 0 days), and 4-weekly
            // tax week 8 gives the start plus 28 days ((8*7) - (4*7)).
            return dtmTaxWeekStartDate.AddDays(((vintTaxWM * 7) - (vintIncrement * 7)));
        }

        #endregion

        #region private DateTime GetEndOfTaxWeek(int vintTaxWM, bool blnNextTaxYear)

        //<summary>
        //This method gets the end date of the pay period given a tax week. Assumes taxweek passed is the start of the pay period
        //<summary>
        //<param name="vintTaxWM">Tax week.<param> 
        //<param name="blnNextTaxYear">Flag indicating a request for the next tax year.<param> 
        //<returns>DateTime representing the end of the tax week..<returns>
        private DateTime GetEndOfTaxWeek(int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime dtmTaxWeekEndDate;

            //locals
            if (blnNextTaxYear)
            {
                dtmTaxWeekEndDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1);
                // The offset of 52 must match the one in GetStartOfTaxWeek, or the start and end
                // of the same period would fall in different years.
                vintTaxWM = vintTaxWM - 52;
            }
            else
            {
                dtmTaxWeekEndDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            }

            // End is the day before the start of the next tax week, so tax week 1 ends on the tax
            // year start plus 6 days, and tax week 52 ends on the start plus 363 days. The end
            // date does not depend on the pay interval, so for a 2-weekly or 4-weekly period the
            // given week must be the last week of that period.
            return dtmTaxWeekEndDate.AddDays(((vintTaxWM * 7) - 1));
        }

        #endregion

        #region private DateTime GetStartOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)

        //<summary>
        //This method gets the start date of the pay period given a tax month.
        //<summary>
        //<param name="vintTaxWM">Tax month (Uses TaxWM column as a Tax Month).<param> 
        //<param name="blnNextTaxYear">Flag indicating a request for the next tax year.<param> 
        //<returns>DateTime representing the start of the tax month.<returns>
        private DateTime GetStartOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)
        {
            //locals
            DateTime dtmTaxMonthStartDate;

            if (blnNextTaxYear)
            {
                dtmTaxMonthStartDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1);
                // For the next tax year month numbers run on from the current year, so 13 becomes
                // month 1. The offset of 12 must match the one in GetEndOfTaxMonth.
                vintTaxWM = vintTaxWM - 12;
            }
            else
            {
                dtmTaxMonthStartDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            }

            // Tax month 1 is the tax year start itself and each later month adds one calendar
            // month. For example, month 3 is the start plus 2 months. AddMonths keeps the day of
            // the month and clamps it to the length of the target month.
            return dtmTaxMonthStartDate.AddMonths((vintTaxWM-1));
        }

        #endregion

        #region public DateTime GetEndOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)

        //<summary>
        //This method gets the end date of the pay period given a tax month.
        //<summary>
        //<param name="vintTaxWM">Tax month (Uses TaxWM column as a Tax Month).<param> 
        //<param name="blnNextTaxYear">Flag indicating a request for the next tax year.<param> 
        //<returns>DateTime representing the end of the tax month.<returns>
        public DateTime GetEndOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)
        {
            //locals
            DateTime dtmTaxMonthEndDate;

            if (blnNextTaxYear)
            {
                dtmTaxMonthEndDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1);
                // This must stay in step with the offset of 12 in GetStartOfTaxMonth.
                vintTaxWM = vintTaxWM - 12;
            }
            else
            {
                dtmTaxMonthEndDate = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart;
            }

            // End is one day before the start of the following tax month, so month 1 ends on the
            // start plus 1 month minus 1 day. AddMonths runs before AddDays, which keeps the end
            // just before the next month's start date.
            return dtmTaxMonthEndDate.AddMonths(vintTaxWM).AddDays(-1);
        }

        #endregion

    }
}
