/*
 * Checks an employee car benefit row field by field and reports every problem it finds to the
 * caller as messages. ValidateEmployeeCarBenefitInKind reads each column and hands it to one check
 * method. Each check appends a warning to a shared local list instead of stopping, so one call
 * reports all problems at once. The instance fields carry the single-date results into the paired
 * date checks, so those pair checks must run after the single ones within the same call. The
 * registration uniqueness check reads existing rows through a data class, so it can raise database
 * errors, which are rethrown like any other exception.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Linq;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// employee car benefit in kind validation rules
    /// </summary>
    public class clsEmployeeCarBenefitInKindValidate
    {
        /// <summary>
        /// Set by ValidAvailableFromDate and read by ValidAvailableFromAndToDate. It is also true
        /// when no from date was entered, so the pair check still runs in that case.
        /// </summary>
        private bool mblnValidAvailableFromDate = false;
        /// <summary>
        /// Assigned from ValidAvailableToDate just before the order check runs, and read by
        /// ValidAvailableFromAndToDate as one of its two gates.
        /// </summary>
        private bool mblnValidAvailableToDate = false;
        /// <summary>
        /// Holds the result of ValidDateFreeFuelProvided for the current call. Together with the
        /// withdrawn flag, it decides whether the provided-before-withdrawn check runs.
        /// </summary>
        private bool mblnValidFreeFuelProvidedDate = false;
        /// <summary>
        /// Holds the result of ValidDateFreeFuelWithdrawn. A blank withdrawn date leaves it true,
        /// and the pair check then skips on its own blank-date test.
        /// </summary>
        private bool mblnValidFreeFuelWithdrawn = false;

        /// <summary>
        /// Validate
        /// </summary>
        /// <param name="vdrEmployeeCarBenefitInKind"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool ValidateEmployeeCarBenefitInKind(DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool
                blnResult = true;
            // Collects the warnings from every check in this call. It starts empty, so a non-empty
            // list at the end means at least one check failed.
            List<GalneRen.Generic.clsMessage>
                lrMessages = new List<GalneRen.Generic.clsMessage>();
            // Converts the collected shared messages into the caller's message type once all
            // checks have run.
            clsBLLMessage
                lrBLLMessage = new clsBLLMessage();      

            try
            {
                string
                    lstrMakeAndModel = vdrEmployeeCarBenefitInKind.strMakeAndModel;
                // Every check runs regardless of earlier failures, so a row with several problems
                // yields one warning per problem.
                blnResult = ValidCarMakeAndModel(lstrMakeAndModel, ref lrMessages);
             
                string 
                    lstrRegNumber = vdrEmployeeCarBenefitInKind.strRegistrationNumber;     
                // The length rules run before the uniqueness query, so an empty or overlong number
                // is still looked up.
                blnResult = ValidRegistrationNumber(lstrRegNumber, ref lrMessages);
                DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow
                    ldrCarBenefit = vdrEmployeeCarBenefitInKind;
                // Passes the whole row because the lookup needs the employee key and the row's own
                // key as well as the registration number.
                blnResult = IsCarRegistrationNumberUnique(ldrCarBenefit, ref lrMessages);


                DateTime
                    ldtmRegDate = vdrEmployeeCarBenefitInKind.dtmRegistrationDate;
                blnResult = ValidRegistrationDate(ldtmRegDate, ref lrMessages);

                // The list price is only range-checked, because the column already holds a double.
                double
                    ldblPrice = vdrEmployeeCarBenefitInKind.dblListPrice;
                blnResult = ValidPrice(ldblPrice, ref lrMessages);

                DateTime
                    ldtmAvailableFrom = vdrEmployeeCarBenefitInKind.dtmAvailableFrom;
                // The result is kept in a field rather than a local so that the later order check
                // can read it.
                mblnValidAvailableFromDate = ValidAvailableFromDate(ldtmAvailableFrom, ref lrMessages);

                DateTime
                    ldtmAvailableTo = vdrEmployeeCarBenefitInKind.dtmAvailableTo;
                mblnValidAvailableToDate = ValidAvailableToDate(ldtmAvailableTo, ref lrMessages);

                ldtmAvailableTo = vdrEmployeeCarBenefitInKind.dtmAvailableTo;
                ldtmAvailableFrom = vdrEmployeeCarBenefitInKind.dtmAvailableFrom;
                // Must follow the two single-date checks because it reads the flags they set. Run
                // earlier, it would see the previous call's flags or the false defaults.
                mblnValidAvailableToDate = ValidAvailableFromAndToDate(ldtmAvailableFrom, ldtmAvailableTo, ref lrMessages);

                DateTime
                    ldtmFreeFuelProvided = vdrEmployeeCarBenefitInKind.dtmDateFreeFuelProvided;
                // The result is stored for the provided/withdrawn pair check further down.
                mblnValidFreeFuelProvidedDate = ValidDateFreeFuelProvided(ldtmFreeFuelProvided, ref lrMessages);

                DateTime
                    ldtmFreeFuelWithdrawn = vdrEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawn;
                mblnValidFreeFuelWithdrawn = ValidDateFreeFuelWithdrawn(ldtmFreeFuelWithdrawn, ref lrMessages);

                ldtmFreeFuelProvided = vdrEmployeeCarBenefitInKind.dtmDateFreeFuelProvided;
                ldtmFreeFuelWithdrawn = vdrEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawn;
                // Must run after both free fuel checks, for the same reason as the availability
                // pair: it reads the flags they set.
                blnResult = ValidFreeFuelProvidedAndWithdrawnDate(ldtmFreeFuelProvided, ldtmFreeFuelWithdrawn, ref lrMessages);

                // Any warning from any check makes the whole row invalid. With no warnings every
                // check returned true, so the call returns true. Example: a list price of 500 and
                // a future registration date give two warnings, both passed to the caller, and a
                // result of false.
                if (lrMessages.Count > 0)
                {
                    // Only reached when warnings exist, so a row with no problems leaves the
                    // caller's list untouched.
                    lrBLLMessage.ConvertSharedMessageToBLLMessage(lrMessages, ref rlsBLLMessage);              
                    blnResult = false;
                }                

            }
            catch (SqlException SQLEx)
            {
                // Exceptions, including database errors from the uniqueness lookup, go back to the
                // caller. A failed check of this kind adds no message and returns no value.
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Checks for a duplicate car registration number for the employee.
        /// </summary>
        /// <param name="vdrEmployeeCarBenefitInKind"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool IsCarRegistrationNumberUnique(DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;
            int
                lintFKEmployee = 0;            
            string
                lstrRegistrationNumber = "";            
            int
                lintPKEmployeeCarBenefitInKind = 0;                
            clsEmployeeCarBenefitInKind 
                lrCarBenefitData = new clsEmployeeCarBenefitInKind();
            DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable
                ldtEmployeeCarBenefitInKind = new DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable();

            try
            {
                // The employee key, registration number and the row's own key are copied from the
                // row and passed together to the lookup.
                lintFKEmployee = vdrEmployeeCarBenefitInKind.lngFKEmployee;
                lstrRegistrationNumber = vdrEmployeeCarBenefitInKind.strRegistrationNumber;
                lintPKEmployeeCarBenefitInKind = vdrEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKind;

                // The lookup fills the local table with whatever rows it matches for these three
                // values.
                lrCarBenefitData.GetEmployeeCarBenefitInKindForEmployeeAndRegistrationNumber(lintFKEmployee, lstrRegistrationNumber,lintPKEmployeeCarBenefitInKind, ref ldtEmployeeCarBenefitInKind);

                // Any returned row counts as a duplicate, and the warning is appended rather than
                // thrown. A row count of zero leaves the result true.
                if (ldtEmployeeCarBenefitInKind.Rows.Count > 0)
                {
                    rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Car registration number must be unique for the employee.", GalneRen.Generic.Enums.MessageType.Warning));
                    blnResult = false;
                }                
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }


        /// <summary>
        /// Checks the car's registration date is valid.
        /// It must be a date or no registration date is entered.
        /// A future date is invalid.
        /// </summary>
        /// <param name="vdtmRegistrationDate"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ValidRegistrationDate(DateTime vdtmRegistrationDate, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // Dates no later than the default column value count as not entered and pass
                // without a message.
                if (vdtmRegistrationDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // The format test comes first, so a date that fails it gets only the
                    // invalid-date message and is never compared with today.
                    if (!clsDate.IsDateTime(vdtmRegistrationDate))
                    {
                        rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Registration date is invalid.", GalneRen.Generic.Enums.MessageType.Warning));
                        blnResult = false;
                    }
                    else if (vdtmRegistrationDate > DateTime.Today)
                    {
                        // DateTime.Today is midnight of the current day, so any later time today
                        // counts as the future. Today at 00:00 passes.
                        rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Registration date can not be in the future.", GalneRen.Generic.Enums.MessageType.Warning));
                        blnResult = false;
                    }
                }                       
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }


        /// <summary>
        /// Checks the available from date is valid.
        /// Must be a correct date or no data is entered
        /// Must be in the correct date range for the current tax year.
        /// </summary>
        /// <param name="vdtmAvailableFromDate"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ValidAvailableFromDate(DateTime vdtmAvailableFromDate, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // As with the registration date, a value at or below the default counts as not
                // entered and passes.
                if (vdtmAvailableFromDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    if (!clsDate.IsDateTime(vdtmAvailableFromDate))
                    {
                        rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Available from date is invalid.", GalneRen.Generic.Enums.MessageType.Warning));
                        blnResult = false;
                    }
                    else if (clsDate.IsDateWithinCurrentTaxYear(vdtmAvailableFromDate) == false)
                    {
                        // The range itself is decided by clsDate.IsDateWithinCurrentTaxYear. This
                        // test only runs for dates that passed the format test.
                        rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Available from date must be within the current tax year. 06/04/2017 to 05/04/2018 inclusive.",
                            GalneRen.Generic.Enums.MessageType.Warning));
                        blnResult = false;
                    }
                }                                
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Checks the available from date can only be used if the available to date is valid.
        /// If the available from date is after the available to date then a warning is raised.
        /// </summary>
        /// <param name="vdtmAvailableFromDate"></param>
        /// <param name="vdtmAvailableToDate"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        private bool ValidAvailableFromAndToDate(DateTime vdtmAvailableFromDate, DateTime vdtmAvailableToDate, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // Skips the order check unless both single-date checks passed in this call, so a
                // malformed or out-of-year date gets only its own warning.
                if (mblnValidAvailableFromDate && mblnValidAvailableToDate)
                {
                    // A blank to date skips the comparison. A blank from date still reaches it,
                    // but since it is at most the default value it is never later than an entered
                    // to date.
                    if (vdtmAvailableToDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        // Only a from date strictly after the to date warns. A from date one day
                        // after the to date fails, while the same day on both passes.
                        if (vdtmAvailableFromDate > vdtmAvailableToDate)
                        {
                            rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Available from date must be before Available to date.", GalneRen.Generic.Enums.MessageType.Warning));
                            blnResult = false;
                        }
                    }
                }               
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Checks the car's available to date is valid.
        /// Must be a date or no data is entered.
        /// Must be in the correct date range for the current tax year.
        /// </summary>
        /// <param name="vdtmAvailableToDate"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ValidAvailableToDate(DateTime vdtmAvailableToDate, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // A blank to date passes with no message, which also leaves its flag true for the
                // pair check.
                if (vdtmAvailableToDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // Format is tested before range, so an invalid date gets one warning, not two.
                    if (!clsDate.IsDateTime(vdtmAvailableToDate))
                    {
                        rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Available to date is invalid.", GalneRen.Generic.Enums.MessageType.Warning));
                        blnResult = false;
                    }
                    else
                    {
                        if (clsDate.IsDateWithinCurrentTaxYear(vdtmAvailableToDate) == false)
                        {
                            rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Available to date must be within the current tax year. 06/04/2017 to 05/04/2018 inclusive.",
                                GalneRen.Generic.Enums.MessageType.Warning));
                            blnResult = false;
                        }
                    }
                                                            
                }
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Checks the Car's make and model is valid
        /// Must not be blank or more than 35 characters in length.
        /// </summary>
        /// <param name="vstrMakeAndModel"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ValidCarMakeAndModel(string vstrMakeAndModel, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // Whitespace-only input counts as empty. A null string throws here, and the
                // exception is rethrown.
                if (vstrMakeAndModel.Trim().Length == 0)
                {
                    rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Make and Model must be supplied.", GalneRen.Generic.Enums.MessageType.Warning));
                    blnResult = false;
                }

                // Length is measured after trimming, so surrounding spaces do not count but inner
                // ones do: 36 visible characters warn and 35 pass. An empty value cannot also
                // exceed the limit, so at most one warning results.
                if (vstrMakeAndModel.Trim().Length > 35)
                {
                    rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Make and Model can not be longer than " + 35.ToString() +
                        " characters in length.",
                        GalneRen.Generic.Enums.MessageType.Warning));
                    blnResult = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Checks the car's registration number is valid
        /// Must not be blank or more than 10 characters in length.
        /// </summary>
        /// <param name="vstrRegistrationNumber"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ValidRegistrationNumber(string vstrRegistrationNumber, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // Whitespace-only input counts as missing, the same as an empty string.
                if (vstrRegistrationNumber.Trim().Length == 0)
                {
                    rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Car registration number must be supplied. Add a temporary one, if unavailable, to uniquely identify the vehicle for this employee.", GalneRen.Generic.Enums.MessageType.Warning));
                    blnResult = false;
                }

                // Trimmed length is used, so "AB12 CDE " with a trailing space counts as 8
                // characters and passes, while 11 characters warn.
                if (vstrRegistrationNumber.Trim().Length > 10)
                {
                    rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Car registration number can not be longer than " + 10.ToString() +
                        " characters in length.",
                        GalneRen.Generic.Enums.MessageType.Warning));
                    blnResult = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Checks the price is valid.
        /// The price must be between £1,000 and £9,999,999.99 inclusive.
        /// </summary>
        /// <param name="vdblPrice"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ValidPrice(double vdblPrice, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // Both bounds are inclusive: 1000 and 9999999.99 pass, while 999.99 and 10000000
                // warn.
                if (vdblPrice < 1000d || vdblPrice > 9999999.99)
                {
                    // double.ToString uses the current culture, so the numbers in the message
                    // follow the machine's number format.
                    rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "The list price must be between £" + 1000d.ToString() + " and £" 
                        + 9999999.99.ToString() + " inclusive.",
                        GalneRen.Generic.Enums.MessageType.Warning));
                    blnResult = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Checks the car's free fuel provided date is valid.
        /// Must be in the correct date range for the current tax year.
        /// </summary>
        /// <param name="vdtmFreeFuelProvided"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ValidDateFreeFuelProvided(DateTime vdtmFreeFuelProvided, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // Unlike the availability dates, there is no IsDateTime test: any entered value
                // goes straight to the range check.
                if (vdtmFreeFuelProvided > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    if (clsDate.IsDateWithinCurrentTaxYear(vdtmFreeFuelProvided) == false)
                    {
                        rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "The date free fuel was provided must be within the current tax year. 06/04/2017 to 05/04/2018 inclusive.",
                            GalneRen.Generic.Enums.MessageType.Warning));
                        blnResult = false;
                    }
                }               
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Checks the car's free fuel withdrawn date is valid.
        /// Must be in the correct date range for the current tax year.
        /// </summary>
        /// <param name="vdtmFreeFuelWithdrawn"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ValidDateFreeFuelWithdrawn(DateTime vdtmFreeFuelWithdrawn, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // A value at or below the default counts as not entered, and the method returns
                // true without consulting the tax year.
                if (vdtmFreeFuelWithdrawn > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    if (clsDate.IsDateWithinCurrentTaxYear(vdtmFreeFuelWithdrawn) == false)
                    {
                        rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "The date free fuel was Withdrawn must be within the current tax year. 06/04/2017 to 05/04/2018 inclusive.",
                            GalneRen.Generic.Enums.MessageType.Warning));
                        blnResult = false;
                    }
                }                
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Checks the car's free fuel provided and withdrawn dates are correct together.
        /// If the free fuel provided date is after the withdrawn date then a warning is raised.
        /// </summary>
        /// <param name="vdtmFreeFuelProvided"></param>
        /// <param name="vdtmFreeFuelWithdrawn"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        private bool ValidFreeFuelProvidedAndWithdrawnDate(DateTime vdtmFreeFuelProvided, DateTime vdtmFreeFuelWithdrawn, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool
                blnResult = true;

            try
            {
                // Runs only when both free fuel dates passed their own checks in this call.
                if (mblnValidFreeFuelProvidedDate && mblnValidFreeFuelWithdrawn)
                {
                    // A blank withdrawn date skips the comparison, and a blank provided date is
                    // never later than an entered withdrawn date.
                    if (vdtmFreeFuelWithdrawn > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        // Equal dates pass; only a provided date strictly after the withdrawn date
                        // warns.
                        if (vdtmFreeFuelProvided > vdtmFreeFuelWithdrawn)
                        {
                            rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "Employee Car Benefits In Kind", "Free fuel provided date must be before free fuel withdrawn date.", GalneRen.Generic.Enums.MessageType.Warning));
                            blnResult = false;
                        }
                    }
                }                            
            }
            catch (SqlException SQLEx)
            {
                blnResult = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnResult = false;
                throw Ex;
            }
            return blnResult;
        }
    }
}
