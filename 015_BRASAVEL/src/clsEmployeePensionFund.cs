#region

using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Payroll.Enums;
using BRASAVEL;
using BELDAVO;

#endregion

namespace BRASAVEL
{
    /// <summary>
    ///     Class for methods for dealing with the Employee Pension Fund entity to do with the business layer.
    ///     Employee Pension Fund concerns the contributions that employees make to the Pension Scheme
    /// </summary>
    public class clsEmployeePensionFund
    {
        /// <summary>
        ///     Set default values for table row
        /// </summary>
        /// <param name="rdrEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundRow">tblEmployeePensionFundRow</see>
        ///     containing the EmployeePensionFunds values
        /// </param>
        /// <returns><see cref="Boolean" />True if transaction was successful or False if not.</returns>
        public bool SetRowDefaults(ref dstEmployeePensionFund.tblEmployeePensionFundRow rdrEmployeePensionFund)
        {
            var blnRetValue = true;

            try
            {
                //Set to sensible number
                rdrEmployeePensionFund.lngFKEmployee = 0;
                // Zero keys stand for "not set". Callers have to fill in the employee and the
                // pension fund before saving.
                rdrEmployeePensionFund.lngFKPensionFund = 0;
                rdrEmployeePensionFund.lngFKLUPensionSchemeType = 0;
                rdrEmployeePensionFund.strEmployeeSchemeRef = "";
                rdrEmployeePensionFund.dblMPEE = 0;
                rdrEmployeePensionFund.dblMPER = 0;
                rdrEmployeePensionFund.blnMainPension = false;
                rdrEmployeePensionFund.blnEmployeePercentage = false;
                rdrEmployeePensionFund.blnEmployerPercentage = false;
                rdrEmployeePensionFund.dblEePercent = 0;
                rdrEmployeePensionFund.dblErPercent = 0;
                rdrEmployeePensionFund.blnLimits = false;
                rdrEmployeePensionFund.blnEmployerPaysEeNIRebate = false;
                rdrEmployeePensionFund.lngPenNo = 0;
                rdrEmployeePensionFund.blnOptedOut = false;
                rdrEmployeePensionFund.blnAEPension = false;
                // The pension end date uses the default column value, which the date checks
                // elsewhere treat as unset.
                rdrEmployeePensionFund.dtmPensionEndDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeePensionFund.blnEeAVCPercentage = false;
                rdrEmployeePensionFund.dblEmpAVCValue = 0;
                rdrEmployeePensionFund.dblEEPerAVCValue = 0;
                rdrEmployeePensionFund.blnDBTransitionalPeriod = false;
                rdrEmployeePensionFund.blnSalaryExchange = false;
                rdrEmployeePensionFund.dblErNICReinvestment = 0;
                rdrEmployeePensionFund.lngOptIn = 0;
                rdrEmployeePensionFund.lngFKAEGroup = 0;
                rdrEmployeePensionFund.lngFKPaymentSource = 0;
                rdrEmployeePensionFund.lngenmPostponementState = 0;
                // The primary key is not set here, so a new row gets its key on insert. SaveRow
                // decides between insert and update from that key.
                rdrEmployeePensionFund.lngWPKEmployeePensionFund = 0;
                rdrEmployeePensionFund.lngenmPortalRowStatus = 0;
                rdrEmployeePensionFund.lngenmAERateUpliftState = 0;
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Get row from data layer using primary key
        /// </summary>
        /// <param name="vintPK">Integer value that is the primary key of the EmployeePensionFunds row.</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds value.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool GetEmployeePensionFundRow(int vintPK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectRow(vintPK, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Get rows from data layer
        /// </summary>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool GetEmployeePensionFundRows(ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectRows(ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Delete a row from the data layer
        /// </summary>
        /// <param name="vintPK">Integer value that is the primary key for the EmployeePensionFunds</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool DeleteEmployeePensionFundRow(int vintPK)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.DeleteRow(vintPK);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Delete rows from the data layer
        /// </summary>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool DeleteEmployeePensionFundRows()
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                // Removes every employee pension fund row, with no filter.
                blnRetValue = objEmployeePensionFund.DeleteRows();
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Insert a row into the data layer
        /// </summary>
        /// <param name="vdrEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundRow">tblEmployeePensionFundRow</see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        ///     Integer value that is the primary key of the EmployeePensionFunds row just
        ///     inserted.
        /// </param>
        /// <param name="rlsBLLMessage">List of <see cref="clsBLLMessage">Message Objects</see> that can contain warnings</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool InsertRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            var blnRetValue = true;

            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();
            var objEmployeePensionFundValidate = new clsEmployeePensionFundValidate();

            //Data Validation
            try
            {
                // Validation runs before every insert and adds its warnings or errors to
                // rlsBLLMessage. If it fails, nothing reaches the data layer and the result is
                // false.
                if (objEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    blnRetValue = objEmployeePensionFund.InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetValue = false;
                }
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        ///     Insert a row into the data layer with a connection so can rollback if need be
        /// </summary>
        /// <param name="vdrEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundRow">tblEmployeePensionFundRow</see>
        ///     containing the
        ///     EmployeePensionFunds values.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        ///     Integer value that is the primary key of the EmployeePensionFunds row just
        ///     inserted.
        /// </param>
        /// <param name="rlsBLLMessage">List of <see cref="clsBLLMessage">Message Objects</see> that can contain warnings</param>
        /// <param name="rcnn">
        ///     <see cref="SqlConnection">SqlConnection</see>
        ///     Connection to be added to the Insert/Update/Delete rows that may have to be reverted at a later date.
        /// </param>
        /// <param name="rtrn">
        ///     <see cref="SqlTransaction">SqlTransaction</see>
        ///     Transaction to be used on the Insert/Update/Delete rows that may have to be reverted at a later date.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool InsertRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            var blnRetValue = true;

            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();
            var objEmployeePensionFundValidate = new clsEmployeePensionFundValidate();

            //Data Validation
            try
            {
                // If validation fails, nothing is written inside the transaction. Whether to roll
                // back is left to the caller.
                if (objEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    blnRetValue = objEmployeePensionFund.InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        ///     Update a row within the data layer
        /// </summary>
        /// <param name="vdrEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundRow">tblEmployeePensionFundRow</see>
        ///     containing the
        ///     EmployeePensionFunds values.
        /// </param>
        /// <param name="rlsBLLMessage">List of <see cref="clsBLLMessage">Message Objects</see> that can contain warnings</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool UpdateRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            var blnRetValue = true;

            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();
            var objEmployeePensionFundValidate = new clsEmployeePensionFundValidate();

            //Data Validation
            try
            {
                // Validation rules are the same for update as for insert.
                if (objEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    blnRetValue = objEmployeePensionFund.UpdateRow(vdrEmployeePensionFund);
                }
                else
                {
                    blnRetValue = false;
                }
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        ///     Update a row within the data layer and use a connection so it can return to current settings
        /// </summary>
        /// <param name="vdrEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundRow">tblEmployeePensionFundRow</see>
        ///     containing the
        ///     EmployeePensionFunds values.
        /// </param>
        /// <param name="rlsBLLMessage">List of <see cref="clsBLLMessage">Message Objects</see> that can contain warnings</param>
        /// <param name="rcnn">
        ///     <see cref="SqlConnection">SqlConnection</see>
        ///     Connection to be added to the Insert/Update/Delete rows that may have to be reverted at a later date.
        /// </param>
        /// <param name="rtrn">
        ///     <see cref="SqlTransaction">SqlTransaction</see>
        ///     Transaction to be used on the Insert/Update/Delete rows that may have to be reverted at a later date.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool UpdateRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            var blnRetValue = true;

            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();
            var objEmployeePensionFundValidate = new clsEmployeePensionFundValidate();

            //Data Validation
            try
            {
                // If validation fails, the transaction is left open for the caller to commit or
                // roll back.
                if (objEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    blnRetValue = objEmployeePensionFund.UpdateRow(vdrEmployeePensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        ///     Save a row within the data layer
        /// </summary>
        /// <param name="vdrEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundRow">tblEmployeePensionFundRow</see>
        ///     containing the
        ///     EmployeePensionFunds values.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        ///     Integer value that is the primary key of the EmployeePensionFunds row just
        ///     inserted.
        /// </param>
        /// <param name="rlsBLLMessage">List of <see cref="clsBLLMessage">Message Objects</see> that can contain warnings</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool SaveRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            var blnRetValue = true;

            try
            {
                // A positive primary key means the row already exists and is updated. Zero or a
                // negative key means a new row is inserted, and only then is rintPKRowJustInserted
                // set.
                if (vdrEmployeePensionFund.lngPKEmployeePensionFund > 0)
                {
                    //Update
                    blnRetValue = UpdateRow(vdrEmployeePensionFund, ref rlsBLLMessage);
                }
                else
                {
                    blnRetValue = InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Save a row within the data layer and also use a connection so it can revert to original settings
        /// </summary>
        /// <param name="vdrEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundRow">tblEmployeePensionFundRow</see>
        ///     containing the
        ///     EmployeePensionFunds values.
        /// </param>
        /// <param name="rintPKRowJustInserted">
        ///     Integer value that is the primary key of the EmployeePensionFunds row just
        ///     inserted.
        /// </param>
        /// <param name="rlsBLLMessage">List of <see cref="clsBLLMessage">Message Objects</see> that can contain warnings</param>
        /// <param name="rcnn">SqlConnection - Connection to be added to the Insert/Update/Delete rows that may have to be reverted at a later date.</param>
        /// <param name="rtrn">SqlTransaction - Transaction to be used on the Insert/Update/Delete rows that may have to be reverted at a later date.</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool SaveRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            var blnRetValue = true;

            try
            {
                // Same rule as the overload above. Both paths use the caller's connection and
                // transaction, so a later rollback undoes this save too.
                if (vdrEmployeePensionFund.lngPKEmployeePensionFund > 0)
                {
                    //Update
                    blnRetValue = UpdateRow(vdrEmployeePensionFund, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is foreign key for the EmployeePensionFunds</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByFKEmployee(vintFK, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is foreign key for the EmployeePensionFunds</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByFKPensionFund(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByFKPensionFund(vintFK, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is foreign key for the EmployeePensionFunds</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByFKLUPensionSchemeType(vintFK, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is foreign key for the EmployeePensionFunds</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByFKAEGroup(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByFKAEGroup(vintFK, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is foreign key for the EmployeePensionFunds</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByFKPaymentSource(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByFKPaymentSource(vintFK, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by enum
        /// </summary>
        /// <param name="venm">Integer value that is the enum for the postponement state</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds value.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByEnumPostponementState(int venm, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByEnumPostponementState(venm, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by enum
        /// </summary>
        /// <param name="venm">Integer value that is the enum for the portal row status</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds value.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByEnumPortalRowStatus(int venm, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByEnumPortalRowStatus(venm, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by enum
        /// </summary>
        /// <param name="venm">Integer value that is the enum for the AE rate uplift state</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds value.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByEnumAERateUpliftState(int venm, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByEnumAERateUpliftState(venm, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Gets EmployeePensionFunds from data layer by WPK
        /// </summary>
        /// <param name="vlngWPK">Integer value that is the WPK of the EmployeePensionFunds</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds value.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool GetRowsByWPKEmployeePensionFund(int vlngWPK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectByWPKEmployeePensionFund(vlngWPK, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Deletes EmployeePensionFunds from the data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is the foreign key for the EmployeePensionFunds row</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.DeleteByFKEmployee(vintFK);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Deletes EmployeePensionFunds from the data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is the foreign key for the EmployeePensionFunds row</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool DeleteRowsByFKPensionFund(int vintFK)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.DeleteByFKPensionFund(vintFK);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Deletes EmployeePensionFunds from the data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is the foreign key for the EmployeePensionFunds row</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.DeleteByFKLUPensionSchemeType(vintFK);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Deletes EmployeePensionFunds from the data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is the foreign key for the EmployeePensionFunds row</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.DeleteByFKAEGroup(vintFK);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Deletes EmployeePensionFunds from the data layer by foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is the foreign key for the EmployeePensionFunds row</param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>True if transaction was successful or False if not.
        /// </returns>
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.DeleteByFKPaymentSource(vintFK);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Get row from data layer using foreign key
        /// </summary>
        /// <param name="vintFK">Integer value that is the foriegn key of the EmployeePensionFunds row.</param>
        /// <param name="rdtEmployeeAEPension">
        ///     <see cref="dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable">
        ///         vwEmployeeAutoEnrolmentPensionByEmployeeDataTable
        ///     </see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool GetEmployeeAEPension(int vintFK, ref dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                // The rows come from the auto enrolment pension view for the employee, not from
                // the base table.
                blnRetValue = objEmployeePensionFund.SelectEmployeeAEPensionByFKEmployee(vintFK, ref rdtEmployeeAEPension);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Get rows from data layer by company, pension fund and payment source
        /// </summary>
        /// <param name="lngFKPensionFund">Integer value that is the primary key of the pension fund.</param>
        /// <param name="lngFKCompany">Integer value that is the primary key of the company.</param>
        /// <param name="strPaymentSourceName">Name of the payment source.</param>
        /// <param name="rdtEmployeePensionFund">
        ///     <see cref="dstEmployeePensionFund.tblEmployeePensionFundDataTable">tblEmployeePensionFundDataTable</see>
        ///     containing the EmployeePensionFunds values.
        /// </param>
        /// <returns>
        ///     <see cref="Boolean">Boolean</see>
        ///     True if transaction was successful or False if not.
        /// </returns>
        public bool GetEmployeePensionFundByCompanyAndPensionFundAndPaymentSource(int lngFKPensionFund, int lngFKCompany, string strPaymentSourceName,
                                                                                  ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                // Payment source is matched by name, not by key, so a renamed source will not
                // match older rows.
                blnRetValue = objEmployeePensionFund.SelectEmployeePensionFundByCompanyAndPensionFundAndPaymentSource(lngFKPensionFund, lngFKCompany,
                                                                                                                      strPaymentSourceName, ref rdtEmployeePensionFund);
            }
                //try
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Works out the earliest date the worker could join the scheme. A worker postponement date
        /// wins over everything, then a join date after staging, then the staging date itself.
        /// Returns false with a critical message only when none of these gives a date; in that case
        /// the ref date is left as it was passed in.
        /// </summary>
        public bool GetPotentionalSchemeJoinDate(DateTime vdtmWorkerPostponement, DateTime vdtmJoinDate, DateTime vdtmStagingDate, ref DateTime rdtmPotentialSchemeJoinDate,
                                                 ref List<clsBLLMessage> rlsBLLMessages)
        {
            var blnRetValue = true;

            try
            {
                // A postponement date only counts when it is later than the default column value,
                // which marks an unset date. The join date is the day after postponement ends, for
                // example a postponement of 31 March gives 1 April.
                if (vdtmWorkerPostponement > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    rdtmPotentialSchemeJoinDate = vdtmWorkerPostponement.AddDays(1);
                }
                else if (vdtmJoinDate > vdtmStagingDate)
                {
                    // A worker who joins after the company's staging date can only join the scheme
                    // from their own join date. For example, staging on 1 June and a join date of
                    // 15 August gives 15 August.
                    rdtmPotentialSchemeJoinDate = vdtmJoinDate;
                }
                else if (vdtmStagingDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // Reached when the join date is on or before staging, including an unset join
                    // date. The staging date is used only when it is set, that is, later than the
                    // default column value.
                    rdtmPotentialSchemeJoinDate = vdtmStagingDate;
                }
                else
                {
                    // With neither a postponement nor a staging date there is no date to give, so
                    // the caller gets false and a critical message instead of an exception.
                    blnRetValue = false;
                    rlsBLLMessages.Add(new clsBLLMessage("Staging date has not been specified for company", clsEnum.enmMessageType.Critical));
                }
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Return whether Employee is in to a pension scheme that uses Pension Sync
        /// </summary>
        /// <param name="vintPKEmployee">Integer value that is the Employee's primary key</param>
        /// <returns>Boolean value</returns>
        public bool IsEmployeeInPensionSyncSupportedScheme(int vintPKEmployee)
        {
            var blnRetVal = false;
            var dtEmployeeAEPension = new dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();

            try
            {
                // A failed lookup leaves the result false, so an employee with no auto enrolment
                // pension is treated as not in a Pension Sync scheme.
                if (GetEmployeeAEPension(vintPKEmployee, ref dtEmployeeAEPension))
                {
                    // Only the first row of the view is read, so an employee with several auto
                    // enrolment pension rows is judged by whichever comes first. If the lookup
                    // succeeds but returns no rows, indexing row 0 throws.
                    if (dtEmployeeAEPension[0].blnPensionSync)
                    {
                        blnRetVal = true;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnRetVal;
        }

        /// <summary>
        ///     Return whether Employee is in to a pension scheme that uses Pension Sync
        /// </summary>
        /// <param name="vintPKEmployee">Integer value that is the Employee's primary key</param>
        /// <param name="rdtEmployeeAEPension">data.</param>
        /// <returns>Boolean value</returns>
        public bool IsEmployeeInPensionSyncSupportedScheme(int vintPKEmployee, ref dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
        {
            var blnRetVal = false;

            try
            {
                // Same rule as the overload above, but the caller's table is filled and kept, so
                // the view data can be reused without a second lookup.
                if (GetEmployeeAEPension(vintPKEmployee, ref rdtEmployeeAEPension))
                {
                    if (rdtEmployeeAEPension[0].blnPensionSync)
                    {
                        blnRetVal = true;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnRetVal;
        }

        /// <summary>
        ///     Return whether Employee is in to a pension scheme that uses Pension Sync API
        /// </summary>
        /// <param name="vintPKEmployee">Integer value that is the Employee's primary key</param>
        /// <param name="rdtEmployeeAEPension">data.</param>
        /// <returns>Boolean value</returns>
        public bool IsEmployeeInPensionSyncAPIEnabledScheme(int vintPKEmployee, ref dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
        {
            var blnRetVal = false;
            var objPensionFund = new clsPensionFund();
            var dtPensionFund = new dstPensionFund.tblPensionFundDataTable();

            try
            {
                // An employee counts as API enabled only when the scheme uses Pension Sync and the
                // pension fund row also has the provider API flag set. Pension Sync alone is not
                // enough.
                if (GetEmployeeAEPension(vintPKEmployee, ref rdtEmployeeAEPension))
                {
                    if (rdtEmployeeAEPension[0].blnPensionSync)
                    {
                        // The pension fund is looked up by the foreign key on the first view row,
                        // so the same first row rule as the other checks applies.
                        if (objPensionFund.GetPensionFundRow(rdtEmployeeAEPension[0].lngFKPensionFund, ref dtPensionFund))
                        {
                            if (dtPensionFund[0].blnUsePensionProviderAPI)
                            {
                                blnRetVal = true;
                            }
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Bulk update of contribution rates across one pension fund, from the old employee and
        /// employer values to the new ones, tied to an AE rate uplift state. The number of rows
        /// changed is passed back through intRowsAffected. No validation runs here, unlike SaveRow.
        /// </summary>
        public static void UpdateEmployeePensionContribution(double dblEEFrom, double dblEETo, double dblERFrom, double dblERTo, int lngFKPensionFund, AERateUpliftState lngenmAERateUpliftState,
                                                             ref int intRowsAffected)
        {
            try
            {
                intRowsAffected = DORVAVO.clsDALEmployeePensionFund.UpdateEmployeePensionContribution(dblEEFrom, dblEETo, dblERFrom, dblERTo, lngFKPensionFund, lngenmAERateUpliftState);
            }
            catch (SqlException exc)
            {
                throw exc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }

        /// <summary>
        /// Lists the employees' auto enrolment pensions for one fund in a given uplift state, for
        /// example to find who still needs a rate uplift.
        /// </summary>
        public bool GetEmployeeAEPensionByPensionFundAndUpliftState(int lngFKPensionFund, AERateUpliftState lngenmAERateUpliftState,
                                                                    ref dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable
                                                                        rdtEmployeePensionFundByPensionFundAndUpliftState)
        {
            var blnRetValue = true;
            var objEmployeePensionFund = new DORVAVO.clsDALEmployeePensionFund();

            try
            {
                blnRetValue = objEmployeePensionFund.SelectEmployeeAEPensionByPensionFundAndUpliftState(lngFKPensionFund, lngenmAERateUpliftState,
                                                                                                        ref rdtEmployeePensionFundByPensionFundAndUpliftState);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }
            return blnRetValue;
        }

        /// <summary>
        ///     Get the latest employer ae pension contribution for the employee
        /// </summary>
        /// <param name="lngFKEmployee">Employee's primary key value</param>
        /// <returns>Double value of employer pension contribution</returns>
        public static double GetLatestEmployerAEPensionContribution(int lngFKEmployee)
        {
            var dblERPensionContribution = 0.0;
            var dblPayHistoryPay = 0.0;
            var dblPayPay = 0.0;
            var lngenmPayFrequency = (PayFrequency) 0;

            try
            {
                // Pay history is tried first because it also gives the pay frequency. A value of
                // zero means nothing was found there, and the frequency stays at the zero enum
                // value.
                dblPayHistoryPay = clsPayHistory.GetCurrentPayForPeriodFromPayHistory(lngFKEmployee, ref lngenmPayFrequency);

                // Falls back in order, pay history, then the latest pensionable pay, then last
                // year's qualifying earnings. Each step runs only while the value so far is
                // exactly zero.
                dblPayPay = dblPayHistoryPay == 0.0 ? clsPay.GetLatestPensionablePayFromPayByEmployee(lngFKEmployee) : dblPayHistoryPay;

                dblPayPay = dblPayPay == 0.0 ? clsLastYearPay.GetLatestQualifyingEarningsPayByEmployee(lngFKEmployee) : dblPayPay;

                // The raw pay is turned into pensionable pay for the pay frequency found above
                // before the employer rate is applied. When the pay came from a fallback, the
                // frequency stays at its zero default.
                dblPayPay = clsPayPensionFund.GetPensionablePay(lngFKEmployee, lngenmPayFrequency, dblPayPay);

                // The result is an amount worked out from pay, not a rate. Callers that store it
                // should treat it as a fixed money value.
                dblERPensionContribution = clsPayPensionFund.GetERPensionContribution(lngFKEmployee, dblPayPay);
            }
                //try
            catch (SqlException exc)
            {
                throw exc;
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return dblERPensionContribution;
        }

        /// <summary>
        /// Reads only the first row of the table, so the table must hold at least one row or
        /// indexing throws.
        /// </summary>
        public static void PopulatePAYEXFromEmployeePensionFund(dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable dtEmployeePensionFund, ref PAYEX objPAYEX)
        {
            try
            {
                // The tax engine gets either a percentage or a fixed amount in the same Pens3
                // field, chosen by the percentage flag. The engine has to read the flag in the
                // same way for the number to mean the right thing.
                if (dtEmployeePensionFund[0].blnEmployeePercentage)
                {
                    // Double to decimal conversion keeps the value as far as decimal precision
                    // allows, for example 5.0 per cent becomes 5.0m.
                    objPAYEX.Pens3EeCont = (decimal) dtEmployeePensionFund[0].dblEePercent;
                }
                else
                {
                    objPAYEX.Pens3EeCont = (decimal) dtEmployeePensionFund[0].dblMPEE;
                }

                if (dtEmployeePensionFund[0].blnEmployerPercentage)
                {
                    objPAYEX.Pens3ErCont = (decimal) dtEmployeePensionFund[0].dblErPercent;
                }
                else
                {
                    objPAYEX.Pens3ErCont = (decimal) dtEmployeePensionFund[0].dblMPER;
                }
            }
                //try
            catch (SqlException exc)
            {
                throw exc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }

        /// <summary>
        ///     Save er pension if worker goes on statutory leave
        /// </summary>
        /// <param name="dblERPensionContribution">Er Pension Contribution</param>
        /// <param name="lngenmAbsenceType">Absence Type</param>
        /// <param name="dtmStartDate">Absence start date</param>
        /// <param name="dtmEndDate">Absence end date</param>
        /// <param name="intFKEmployee">Employee's primary key</param>
        /// <param name="lsBLLMessage">Warning message list</param>
        /// <returns>Save outcome if successful</returns>
        public bool SaveERPensionForStatutoryLeave(double dblERPensionContribution, AbsenceType lngenmAbsenceType, DateTime dtmStartDate, DateTime dtmEndDate, int intFKEmployee,
                                                   ref List<clsBLLMessage> lsBLLMessage)
        {
            // When statutory leave starts, the current employer setting is first recorded against
            // the absence, then the employer contribution is switched to a fixed amount. The
            // recording has to come first, because UpdateERPensionFromEmployeeAbsence restores
            // from it when the leave ends.
            var blnRetValue = true;
            dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund;
            var dtEmployeeAEPension = new dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();
            var dtEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            var objEmployeePensionFund = new clsEmployeePensionFund();
            var objEmployeeAbsence = new clsEmployeeAbsence();
            var intPKEmployeePensionFund = 0;

            try
            {
                if (objEmployeePensionFund.GetEmployeeAEPension(intFKEmployee, ref dtEmployeeAEPension))
                {
                    // The employee's auto enrolment pension is found through the view and then
                    // loaded as a full table row, because SaveRow needs a tblEmployeePensionFund
                    // row.
                    if (objEmployeePensionFund.GetEmployeePensionFundRow(dtEmployeeAEPension[0].lngPKEmployeePensionFund, ref dtEmployeePensionFund))
                    {
                        drEmployeePensionFund = dtEmployeePensionFund[0];

                        // If recording the pre leave contribution fails, the pension row is not
                        // changed and the method still returns true, because blnRetValue keeps its
                        // start value.
                        if (objEmployeeAbsence.SaveERPensionContribution(drEmployeePensionFund, lngenmAbsenceType, dtmStartDate, dtmEndDate, ref intPKEmployeePensionFund, ref lsBLLMessage))
                        {
                            // The percentage flag is cleared so that the amount below is read as
                            // money. dblErPercent is left as it is and is not used while the flag
                            // is off.
                            drEmployeePensionFund.blnEmployerPercentage = false;
                            drEmployeePensionFund.dblMPER = dblERPensionContribution;

                            // The row already has a primary key, so SaveRow runs the update path
                            // and validation. The insert key variable is not used in this case.
                            blnRetValue = SaveRow(dtEmployeePensionFund[0], ref intPKEmployeePensionFund, ref lsBLLMessage);
                        }
                    }
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Update worker's er pension contribution from employee absence detail selected
        /// </summary>
        /// <param name="drEmployeeAbsence">Selected absence data row</param>
        /// <param name="intFKEmployee">Employee's primary key</param>
        /// <param name="lsBLLMessage">Warning message list</param>
        /// <returns>Save outcome if successful</returns>
        public bool UpdateERPensionFromEmployeeAbsence(dstEmployeeAbsence.tblEmployeeAbsenceRow drEmployeeAbsence, int intFKEmployee, ref List<clsBLLMessage> lsBLLMessage)
        {
            var blnRetValue = true;
            dstEmployeePensionFund.tblEmployeePensionFundRow drEmployeePensionFund;
            var dtEmployeeAEPension = new dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();
            var dtEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            var objEmployeePensionFund = new clsEmployeePensionFund();
            var intPKEmployeePensionFund = 0;

            try
            {
                // An employee with no auto enrolment pension is left unchanged and the method
                // returns true.
                if (objEmployeePensionFund.GetEmployeeAEPension(intFKEmployee, ref dtEmployeeAEPension))
                {
                    if (objEmployeePensionFund.GetEmployeePensionFundRow(dtEmployeeAEPension[0].lngPKEmployeePensionFund, ref dtEmployeePensionFund))
                    {
                        drEmployeePensionFund = dtEmployeePensionFund[0];

                        // Puts back the employer basis recorded before the leave. The single
                        // stored value goes into whichever field matches that basis, percent or
                        // fixed amount.
                        drEmployeePensionFund.blnEmployerPercentage = drEmployeeAbsence.blnERPensionPercentageBeforeStatutoryLeave;
                        if (drEmployeePensionFund.blnEmployerPercentage)
                        {
                            drEmployeePensionFund.dblErPercent = drEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave;
                        }
                        else
                        {
                            // Only the field for the restored basis is written, so the other field
                            // keeps whatever it held before.
                            drEmployeePensionFund.dblMPER = drEmployeeAbsence.dblERPensionContributionBeforeStatutoryLeave;
                        }

                        // Validation runs on save. If it fails, the restored values stay only on
                        // the in memory row and the method returns false.
                        blnRetValue = SaveRow(dtEmployeePensionFund[0], ref intPKEmployeePensionFund, ref lsBLLMessage);
                    }
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
    }
}
