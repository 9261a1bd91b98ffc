/*
 * Business-layer operations for rows that link a pay record to pension funds, plus static helpers
 * that work out employer pension contributions, most of them through a BELDAVO.PAYEX calculator
 * object. Most instance methods create a clsDALPayPensionFund and pass keys and rows through to
 * it, and some overloads also pass a caller-supplied SqlConnection and SqlTransaction. Insert and
 * update run clsPayPensionFundValidate first, which reports into the caller's clsBLLMessage list.
 * GetListOfPayPensionIssuesByFKPay reads a pay's rows and reports pension funds that appear more
 * than once. GetPensionablePay fills a PAYEX object with pay values and then with the employee's
 * auto-enrolment fund, employee and NI settings, runs its Pension calculation and returns the
 * employer figure. Each method's catch blocks rethrow, so failures reach callers as exceptions
 * rather than as a false return.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;

using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no instance fields, so a fresh instance per call, as GetListOfPayPensionIssuesByFKPay
    /// creates, behaves the same as reusing one.
    /// </summary>
    public class clsPayPensionFund
    {
        /// <summary>
        /// Private nested holder for a single pension-fund key kept as a string and exposed through
        /// Id.
        /// </summary>
        private class clsPKPensionFund
        {
            private string _strPKPensionFund;
            public string Id { get { return _strPKPensionFund; } set { _strPKPensionFund = value; } }
        };
        /// <summary>
        /// Reports duplicated pension funds on one pay. Each row's fund key is compared with the
        /// keys of earlier rows, and each repeat appends one message naming the fund and
        /// strEmployee. Returns true only when at least one message was added. rlstIssues must be
        /// non-null because messages are appended to it, and entries already in it are kept.
        /// </summary>
        public bool GetListOfPayPensionIssuesByFKPay(int vintFKPay, string strEmployee, ref List<string> rlstIssues)
        {
            // Stays false when the pay has no rows, when no fund repeats, or when the fund lookup
            // fails for every repeat.
            bool blnSuccess = false;

            clsPayPensionFund objPensionFund = new clsPayPensionFund();
            dstPayPensionFund.tblPayPensionFundDataTable dtPayPensionFund;

            clsPensionFund objPension = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtPension = new dstPensionFund.tblPensionFundDataTable();


            // Running sequence number for the key entries; it starts at 0, so the first row gets
            // 1.
            int intKey = 0;
            List<GalneRen.clsGeneric.clsGenericKeyData> lstPK = new List<GalneRen.clsGeneric.clsGenericKeyData>();

            try
            {
                dtPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
                // Repeats are checked only when the data layer reports success for loading the
                // pay's rows; otherwise the method returns false without touching rlstIssues.
                if(objPensionFund.GetRowsByFKPay(vintFKPay, ref dtPayPensionFund))
                {
                    foreach (dstPayPensionFund.tblPayPensionFundRow drPayPension in dtPayPensionFund)
                    {
                        // The pre-increment followed by the assignment leaves intKey one higher on
                        // each pass, numbering the rows 1, 2, 3 and so on.
                        intKey = ++intKey;
                        // The fund key wrapped in pipe characters becomes the entry's name. The
                        // search below rebuilds exactly the same form, so the two strings compare
                        // equal for the same fund.
                        GalneRen.clsGeneric.clsGenericKeyData newPK = new GalneRen.clsGeneric.clsGenericKeyData(intKey, "|" + drPayPension.lngFKPensionFund + "|");

                        // Searches only keys from earlier rows, because the current key is added
                        // after this check. Example: funds 7, 9, 7, 7 give the names |7|, |9|,
                        // |7|, |7|. The search matches at the third and fourth rows, so two
                        // messages are added for fund 7 and none for fund 9.
                        GalneRen.clsGeneric.clsGenericKeyData foundPK = lstPK.Find(x => x.strName == "|" + drPayPension.lngFKPensionFund + "|");
                        if (foundPK != null)
                        {
                            // A new table for each repeat keeps each lookup's result separate, so
                            // dtPension[0] below is the row just read for this fund.
                            dtPension = new dstPensionFund.tblPensionFundDataTable();
                            // If the fund row cannot be read, this repeat adds no message and does
                            // not set the success flag.
                            if (objPension.GetPensionFundRow(drPayPension.lngFKPensionFund, ref dtPension))
                            {
                                // The message uses the fund's name from the first returned row,
                                // not its key.
                                rlstIssues.Add("Multiple pension records found for " + dtPension[0].strPensionFundName + " for " + strEmployee);
                                blnSuccess = true;
                            }
                        }

                        //Always add Pension PK to list.
                        lstPK.Add(newPK);
                    }
                }
            }
            catch(SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch(Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Passes the employee key, the pay-frequency key and vintTaxWM unchanged to the data
        /// layer's SelectPayPensionFundByFKEmployeeAfterTaxPeriod, which fills the caller's table.
        /// The flag that call returns is returned as is.
        /// </summary>
        public bool GetRowsByFKEmployeeAfterTaxPeriod(int vintFKEmployee, int vintFKLUPayFrequency, int vintTaxWM, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.SelectPayPensionFundByFKEmployeeAfterTaxPeriod(vintFKEmployee,vintFKLUPayFrequency,vintTaxWM, ref rdtPayPensionFund);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Utilises the QPAYE DLL to Calculcate the pension for an employee
        /// </summary>
        /// <param name="dblPay"></param>
        /// <returns></returns>
        public static double GetPensionablePay(int intFKEmployee, GalneRen.Payroll.Enums.PayFrequency enmPayFrequency, double dblPay)
        {
            // A new PAYEX object is built on every call, so values set for one employee are not
            // carried into the next calculation.
            BELDAVO.PAYEX objPAYEX = new BELDAVO.PAYEX();

            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable dtEmployeePensionFund = new dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();

            double dblERPensionContribution = 0;
            
            try
            {
                //PAYE Constant Values
                objPAYEX.PIN = "YOUR_PAYEX_PIN";
                // PAYEX takes the year in which the tax year starts.
                objPAYEX.TaxYear = (short)GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart.Year;
                // The same pay value feeds all four pension pay inputs. Two of them take decimal
                // and two take double, which is why only the first two are cast.
                objPAYEX.PensPay3 = (decimal)dblPay;
                objPAYEX.PensPay = (decimal)dblPay;
                objPAYEX.EePensPay3 = dblPay;
                objPAYEX.ErPensPay3 = dblPay;
                // Sets the number of weeks in one pay period: 2 for two-weekly, 4 for four-weekly
                // and 1 for any other frequency.
                objPAYEX.PensWks = GetPensionWeeksFromPayFrequency(enmPayFrequency);

                //Get Values from Employees Auto Enrolment Pension
                PopulatePAYEXWithAEPension(intFKEmployee,enmPayFrequency, ref objPAYEX);

                // Pension runs only after every input is set, including the fund, employee and NI
                // values filled just above. When the employee has no auto-enrolment pension, those
                // are left as they were and the calculation uses only the pay values.
                objPAYEX.Pension();

                // The result is read back from ErPensPay3, the same property that was set to
                // dblPay as an input. The return value is whatever that property holds after
                // Pension; if Pension leaves it unchanged, the result is dblPay.
                dblERPensionContribution = objPAYEX.ErPensPay3;
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dblERPensionContribution;
        }
        /// <summary>
        /// Uses employees pension fund to set PAYEX Values
        /// </summary>
        /// <param name="objPAYEX"></param>
        public static void PopulatePAYEXWithAEPension(int intFKEmployee, GalneRen.Payroll.Enums.PayFrequency enmPayFrequency, ref BELDAVO.PAYEX objPAYEX)
        {
            // objPAYEX is changed only when GetEmployeeAEPension returns true; an employee without
            // an auto-enrolment pension leaves every PAYEX value as it was.
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable dtEmployeePensionFund = new dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();

            //Check that the Employee has been assigned a pension.
            try
            {
                if (objEmployeePensionFund.GetEmployeeAEPension(intFKEmployee, ref dtEmployeePensionFund))
                {
                    //Get the Employees Pension
                    clsPensionFund.PopulatePAYEXFromPensionFund(dtEmployeePensionFund[0].lngFKPensionFund, ref objPAYEX);
                    // The fund key comes from the first returned row, while the whole table goes
                    // to the employee-level step. Fund values are set first, then employee values,
                    // then the NI and pay-frequency properties, so where two steps write the same
                    // property the later value is kept.
                    clsEmployeePensionFund.PopulatePAYEXFromEmployeePensionFund(dtEmployeePensionFund, ref objPAYEX);

                    //Sets PAYEX Properties that are not dependant on Pension Fund
                    SetPAYEXPropertiesForPension(intFKEmployee, ref objPAYEX);
                }
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Sets Additional PAYEX Values - PayFreq, ContingentOut, NICode etc.
        /// </summary>
        /// <param name="objPAYEX"></param>
        public static void SetPAYEXPropertiesForPension(int intFKEmployee, ref BELDAVO.PAYEX objPAYEX)
        {
            // These starting values remain only if the conversion below does not assign its ref
            // parameters.
            string strPayFrequency = "W";
            short intPayFrequency = 1;
            // A new PayFrequency is the enum's zero value. This method takes no pay-frequency
            // parameter, so that zero value is what gets converted into PayFreq and PayWks.
            GalneRen.Payroll.Enums.PayFrequency enmPayFrequency = new GalneRen.Payroll.Enums.PayFrequency();

            try
            {
                GalneRen.Payroll.EnumConversion.clsEnumConversion.GetPAYEXPayFrequencyValuesFromEnum(enmPayFrequency, ref strPayFrequency, ref intPayFrequency);
                objPAYEX.PayFreq = strPayFrequency;
                objPAYEX.PayWks = intPayFrequency; // 1=weekly,2=fortnightly,4=4-weekly,12=monthly
                // The NI letter is looked up from the employee's own record by key, independent of
                // the pension fund.
                objPAYEX.NICode = clsEmployee.GetEmployeeNICodeLetter(intFKEmployee);
                objPAYEX.NICalc = "E"; // NI Calc type (S=Standard,C=Cont;E=End)
                // Reads NICode back from objPAYEX, so it must stay after the NICode assignment.
                objPAYEX.NIContOut = GetPAYEXNIContOutFromNICode(objPAYEX.NICode);
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Maps an NI letter to the PAYEX contingent-out flag by exact, case-sensitive match. A, B,
        /// C and X give 0, and every other string gives 1, including lowercase letters and the
        /// empty string. A null string also gives 1, because a C# switch on a null string falls
        /// through to default.
        /// </summary>
        public static short GetPAYEXNIContOutFromNICode(string strNICodeLetter)
        {
            short intNIContOut = 1; //Contingent == 0, Non Contingent == 1
            try
            {
                switch(strNICodeLetter)
                {
                    case "A":
                    case "B":
                    case "C":
                    case "X":
                        intNIContOut = 0;
                        break;
                    default:
                        intNIContOut = 1;
                        break;
                }
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return intNIContOut;
        }
        /// <summary>
        /// Only the two-weekly and four-weekly values change the default of 1, multiplying it to 2
        /// and 4; every other PayFrequency value returns 1.
        /// </summary>
        public static short GetPensionWeeksFromPayFrequency(GalneRen.Payroll.Enums.PayFrequency enmPayFrequency)
        {
            short intPensionWeeks = 1; //1 Week pay by default

            try
            {
                if(enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequency2Weekly)
                {
                    intPensionWeeks *= 2;
                }
                else if(enmPayFrequency == GalneRen.Payroll.Enums.PayFrequency.PayFrequency4Weekly)
                {
                    intPensionWeeks *= 4;
                }
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return intPensionWeeks;
        }
        /// <summary>
        /// Gets the Employer Pension Contribution for an Employee
        /// </summary>
        /// <param name="intFKEmployee"></param>
        /// <param name="dblPensionablePay"></param>
        /// <returns></returns>
        public static double GetERPensionContribution(int intFKEmployee, double dblPensionablePay)
        {
            // Works out the figure directly from the employee's auto-enrolment row, without the
            // PAYEX object used by GetPensionablePay. Returns 0 when the employee has no such row.
            double dblPensionContribution = 0;
            dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable dtPension = new dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();

            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            
            try
            {
                if(objEmployeePensionFund.GetEmployeeAEPension(intFKEmployee, ref dtPension))
                {
                    // Uses only the first row. When the employer share is a percentage,
                    // dblErPercent is applied to the pay: 2000 of pensionable pay at 5 percent
                    // gives 2000 * 5 / 100 = 100. Otherwise dblMPER is returned as it is, and
                    // dblPensionablePay is ignored.
                    if (dtPension[0].blnEmployerPercentage)
                    {
                        dblPensionContribution = dblPensionablePay * dtPension[0].dblErPercent / 100;
                    }
                    else
                    {
                        dblPensionContribution = dtPension[0].dblMPER;
                    }
                }
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return dblPensionContribution;
        }
        /// <summary>
        /// Gets a PayPensionFund record given see summary for InitParameters
        /// </summary>
        /// <param name="rdtPayPensionFund"></param>
        /// <returns></returns>
        public bool GetPayPensionFundRow(int vintPK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            // Looks up a single row by primary key through the data layer's SelectRow and returns
            // its flag unchanged.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.SelectRow(vintPK, ref rdtPayPensionFund);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Returns all PayPensionFund records from the view owned by the business object class
        /// </summary>
        /// <param name="rdtPayPensionFund"></param>
        /// <returns></returns>
        public bool GetPayPensionFundRows(ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            // Fills the caller's table with every row the data layer's SelectRows returns; this
            // layer applies no filter.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.SelectRows(ref rdtPayPensionFund);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes a PayPensionFund record given see summary for InitParameters
        /// </summary>
        /// <param name="vintPK"></param>
        /// <returns></returns>
        public bool DeletePayPensionFundRow(int vintPK)
        {
            // Deletes by primary key with no validation or dependency check in this layer.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes all PayPensionFund records from the view owned by the business object class
        /// </summary>
        /// <returns></returns>
        public bool DeletePayPensionFundRows()
        {
            // DeleteRows is called without any key or filter from this layer.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Inserts a PayPensionFund record given see summary for params
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <returns></returns>
        public bool InsertRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs first. When it fails, the data layer is not called, false is
            // returned and rlsBLLMessage keeps whatever the validator added. rintPKRowJustInserted
            // is passed by reference so the data layer can hand back the new key.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFundValidate objClsPayPensionFundValidate = new clsPayPensionFundValidate();
            try
            {
                if (objClsPayPensionFundValidate.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPayPensionFund.InsertRow(vdrPayPensionFund, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Inserts a PayPensionFund record given see summary for params
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <returns></returns>
        public bool InsertRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same flow as the other InsertRow, but the caller's connection and transaction go to
            // the data layer. This method neither commits nor rolls back, so that is left to
            // whoever owns rtrn.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFundValidate objClsPayPensionFundValidate = new clsPayPensionFundValidate();
            try
            {
                if (objClsPayPensionFundValidate.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPayPensionFund.InsertRow(vdrPayPensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Updates a record given see summary for params
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <returns></returns>
        public bool UpdateRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Writes only when validation passes. On failure nothing is sent to the data layer and
            // false is returned alongside the validator's messages.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFundValidate objClsPayPensionFundValidate = new clsPayPensionFundValidate();
            try
            {
                if (objClsPayPensionFundValidate.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPayPensionFund.UpdateRow(vdrPayPensionFund);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Updates a record given see summary for params
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <returns></returns>
        public bool UpdateRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same validate-then-write flow as the other UpdateRow, with the caller's connection
            // and transaction handed to the data layer and never committed here.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFundValidate objClsPayPensionFundValidate = new clsPayPensionFundValidate();
            try
            {
                if (objClsPayPensionFundValidate.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPayPensionFund.UpdateRow(vdrPayPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Saves a record.  Checks PK before calling either insert or update.
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool SaveRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Chooses the path by key: a lngPKPayPensionFund greater than 0 updates, and 0 or a
            // negative value inserts. Example: a new row with key 0 is inserted and
            // rintPKRowJustInserted is passed along for the new key, while a row with key 15 is
            // updated. Unlike InsertRow and UpdateRow, this calls the data layer directly, so no
            // validation runs and rlsBLLMessage is never used.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                if (vdrPayPensionFund.lngPKPayPensionFund > 0)
                {
                    blnSuccess = objDALPayPensionFund.UpdateRow(vdrPayPensionFund);
                }
                else
                {
                    blnSuccess = objDALPayPensionFund.InsertRow(vdrPayPensionFund, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Saves a record.  Checks PK before calling either insert or update.
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool SaveRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same key test as the other SaveRow, with both branches given the caller's connection
            // and transaction and no validation step.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                if (vdrPayPensionFund.lngPKPayPensionFund > 0)
                {
                    blnSuccess = objDALPayPensionFund.UpdateRow(vdrPayPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALPayPensionFund.InsertRow(vdrPayPensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Gets PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="rdtPayPensionFund"></param>
        /// <returns></returns>
        public bool GetRowsByFKPay(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            // GetListOfPayPensionIssuesByFKPay uses this to load a pay's rows, and its return
            // value decides whether that method checks for repeats at all.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.SelectByFKPay(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Gets PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="rdtPayPensionFund"></param>
        /// <returns></returns>
        public bool GetRowsByFKPensionFund(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            // Filters rows by pension-fund key in the data layer and fills the caller's table.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.SelectByFKPensionFund(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Gets PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="rdtPayPensionFund"></param>
        /// <returns></returns>
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            // Filters rows by pension scheme type key in the data layer and fills the caller's
            // table.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.SelectByFKLUPensionSchemeType(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Gets PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="rdtPayPensionFund"></param>
        /// <returns></returns>
        public bool GetRowsByFKPaymentSource(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            // Filters rows by payment source key in the data layer and fills the caller's table.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.SelectByFKPaymentSource(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Gets PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="rdtPayPensionFund"></param>
        /// <returns></returns>
        public bool GetRowsByFKAEGroup(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            // Filters rows by AE group key in the data layer and fills the caller's table.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.SelectByFKAEGroup(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            // Removes every row linked to the given pay key in a single data-layer call, with no
            // validation here.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.DeleteByFKPay(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public bool DeleteRowsByFKPensionFund(int vintFK)
        {
            // Removes every row linked to the given pension-fund key in a single data-layer call.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.DeleteByFKPensionFund(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            // Removes every row linked to the given pension scheme type key in a single data-layer
            // call.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            // Removes every row linked to the given payment source key in a single data-layer
            // call.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.DeleteByFKPaymentSource(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes PayPensionFund records given see summary for InitParameters
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            // Removes every row linked to the given AE group key in a single data-layer call.
            bool blnSuccess = true;
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            try
            {
                blnSuccess = objDALPayPensionFund.DeleteByFKAEGroup(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
    }
}
