using System;
using System.Collections.Generic;
using System.Linq;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using GalneRen.Payroll.Enums;

namespace BRASAVEL
{
    /// <summary>
    /// This is the business layer over clsDALAdditionDeduction. Each method creates its own
    /// data-layer object, and the write methods run clsAdditionDeductionValidate first.
    /// </summary>
    public class clsAdditionDeduction
    {
        /// <summary>
        /// Get the addition deductions matching the payment type and company primary key and fill a dataset
        /// </summary>
        /// <param name="vlngFKCompany"></param>
        /// <param name="intPaymentType"></param>
        /// <returns></returns>
        public bool GetAdditionByPaymentTypeAndCompany(int vlngFKCompany, PaymentType intPaymentType)
        {
            // The table filled here belongs to this method alone, so callers receive only the
            // success flag from the lookup.
            bool result = false;
            DORVAVO.clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            DORVAVO.Datasets.Standard.dstAdditionDeduction.tblAdditionDeductionDataTable objdtblAdditionDeduction = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            try
            {
                // Payment type is passed as the enum. The matching rows go only into the local
                // table.
                result =  objDALAdditionDeduction.SelectAdditionDeductionByPaymentTypeAndCompany(vlngFKCompany, intPaymentType, ref objdtblAdditionDeduction);                
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return result;
        }

        /// <summary>
        /// SetRowDefaults takes the row and sets the default values
        /// </summary>
        /// <returns>Status of insert. True for success.</returns>
        /// <remarks>
        /// Compulsory fields: Not Currently Implemented.
        /// 
        /// The current default values for this row are:-
        /// 
        /// lngFKCompany = 0
        /// lngFKGeneralLedger = 0
        /// strDescription = ""
        /// strShortDesc = ""
        /// blnAddition = 0
        /// blnTax = 0
        /// blnNIC = 0
        /// blnPension = 0
        /// blnHoliday = 0
        /// blnGrossUp = 0
        /// dblMultiplier = 0
        /// dblOptionalRate = 0
        /// blnReducingBalance = 0
        /// blnCarryForwardDeficit = 0
        /// blnModifiable = 0
        /// blnDisplay = 0
        /// lngPayslipPriority = 0
        /// dtmLockedDate = dtm_DEFAULT_VALUE
        /// strLockedBy = ""
        /// blnBACSDeduction = 0
        /// blnHolidayCredits = 0
        /// blnHolidayPay = 0
        /// blnCISDedn = 0
        /// lngFKDepartment = 0
        /// blnUmbrellaExp = 0
        /// blnVar = 0
        /// blnAttachableEarnings = 0
        /// blnQualifyingEarnings = 0
        /// blnSalaryExchage = 0
        /// lngWPKAdditionDeduction = 0
        /// lngenmPortalRowStatus = 0
        /// lngenmPaymentType = 0
        /// 
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACDAL1516
        /// 
        /// Generation Time..................10/08/2017 08:22:17
        /// </remarks>
        public bool SetRowDefaults(ref dstAdditionDeduction.tblAdditionDeductionRow rdrAdditionDeduction)
        {
            // SetRowDefaults returns true unless an exception is thrown. Besides the fields listed
            // above, it also sets the creation and modification dates, customer and billing rate.
            // It gives every foreign key zero, so the row needs SetAdditionDeductionForeignKeys,
            // or explicit keys, before it will pass the checks there.
            bool blnSuccessInsert = true;

            try
            {
                
                //set the values in the row
                rdrAdditionDeduction.lngFKCompany =  0 ;
                rdrAdditionDeduction.lngFKGeneralLedger =  0 ;
                rdrAdditionDeduction.strDescription =  "" ;
                rdrAdditionDeduction.strShortDesc =  "" ;
                rdrAdditionDeduction.blnAddition =  false ;
                rdrAdditionDeduction.blnTax =  false ;
                rdrAdditionDeduction.blnNIC =  false ;
                rdrAdditionDeduction.blnPension =  false ;
                rdrAdditionDeduction.blnHoliday =  false ;
                rdrAdditionDeduction.blnGrossUp =  false ;
                rdrAdditionDeduction.dblMultiplier =  0 ;
                rdrAdditionDeduction.dblOptionalRate =  0 ;
                rdrAdditionDeduction.blnReducingBalance =  false ;
                rdrAdditionDeduction.blnCarryForwardDeficit =  false ;
                rdrAdditionDeduction.blnModifiable =  false ;
                rdrAdditionDeduction.blnDisplay =  false ;
                rdrAdditionDeduction.lngPayslipPriority =  0 ;
                // The locked, creation and modification dates all use the shared default date
                // value rather than the current time.
                rdrAdditionDeduction.dtmLockedDate =  clsDefaultColumnValues.dtm_DEFAULT_VALUE; ;
                rdrAdditionDeduction.strLockedBy =  "" ;
                rdrAdditionDeduction.dtmCreationDate =  clsDefaultColumnValues.dtm_DEFAULT_VALUE; ;
                rdrAdditionDeduction.dtmModificationDate =  clsDefaultColumnValues.dtm_DEFAULT_VALUE; ;
                rdrAdditionDeduction.blnBACSDeduction =  false ;
                rdrAdditionDeduction.blnHolidayCredits =  false ;
                rdrAdditionDeduction.blnHolidayPay =  false ;
                rdrAdditionDeduction.lngFKCustomer =  0 ;
                rdrAdditionDeduction.lngFKBillingRate =  0 ;
                rdrAdditionDeduction.blnCISDedn =  false ;
                rdrAdditionDeduction.lngFKDepartment =  0 ;
                rdrAdditionDeduction.blnUmbrellaExp =  false ;
                rdrAdditionDeduction.blnVar =  false ;
                rdrAdditionDeduction.blnAttachableEarnings =  false ;
                rdrAdditionDeduction.blnQualifyingEarnings =  false ;
                rdrAdditionDeduction.blnSalaryExchange =  false ;
                // The WPK value starts at zero, as do the portal row status and payment type codes
                // below.
                rdrAdditionDeduction.lngWPKAdditionDeduction = 0;

                rdrAdditionDeduction.lngenmPortalRowStatus = 0;
                rdrAdditionDeduction.lngenmPaymentType = 0;

            }
            catch (SqlException ex_SQL)
            {
                blnSuccessInsert = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccessInsert = false;
                throw ex;
            }

            return blnSuccessInsert;
        }

        #region === Get Row(s) ===

        /// <summary>
        /// GetAdditionDeductionRow takes the PK sent and fills the datatable sent with the matching row
        /// </summary>
        /// <param name="vintPK"></param>
        /// <param name="rdtAdditionDeduction"></param>
        /// <returns>Boolean True or False depending on success of Select Procedure</returns>
        /// <remarks>
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACBLL1516
        /// 
        /// Generation Time..................10/8/2017 8:22:18 AM
        /// </remarks>
        public bool GetAdditionDeductionRow(int vintPK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                // This fills the caller's table with the row whose primary key matches.
                blnSuccess = objDALAdditionDeduction.SelectRow(vintPK, ref rdtAdditionDeduction);

            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// GetAdditionDeductionRows takes the datatable sent and fills it with all the rows in the table
        /// </summary>
        /// <param name="rdtAdditionDeduction"></param>
        /// <returns>Boolean True or False depending on success of Select Procedure</returns>
        /// <remarks>
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACBLL1516
        /// 
        /// Generation Time..................10/8/2017 8:22:18 AM
        /// </remarks>
        public bool GetAdditionDeductionRows(ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                // This fills the caller's table with every row in the table, with no filter.
                blnSuccess = objDALAdditionDeduction.SelectRows(ref rdtAdditionDeduction);

            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        #endregion

        #region === Delete Row ===

        /// <summary>
        /// DeleteAdditionDeductionRow takes the a value for a primary key and attempts to delete that row.
        /// </summary>
        /// <param name="vintPK"></param>
        /// <returns>Boolean sucess determines if deltete succeeded or not</returns>
        public bool DeleteAdditionDeductionRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                // This deletes the single row with this primary key, and the result comes straight
                // from the data layer.
                blnSuccess = objDALAdditionDeduction.DeleteRow(vintPK);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// DeleteAllAdditionDeductionRows deletes all rows from the tblAdditionDeduction table.  Should only be used as part of a system reboot.
        /// </summary>
        /// <returns>Status of delete. True if successful.<returns>
        public bool DeleteAdditionDeductionRows()
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                // This removes every row in the table regardless of company.
                blnSuccess = objDALAdditionDeduction.DeleteRows();
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        #endregion

        #region === Insert, Update === 

        /// <summary>
        /// InsertRow takes the row sent and inserts it into the database and returns the PK value of the row inserted
        /// </summary>
        /// <param name="vdrAdditionDeduction"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>Status of insert. True for success.</returns>
        /// <remarks>
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACBLL1516
        /// 
        /// Generation Time..................10/8/2017 8:22:18 AM
        /// </remarks>
        public bool InsertRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessInsert = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            clsAdditionDeductionValidate validate = new clsAdditionDeductionValidate();

            try
            {
                // Validation runs before any database call. When it fails, nothing is written,
                // false is returned, and the reasons are added to rlsBLLMessage rather than
                // thrown.
                if (validate.ValidateAdditionDeduction(vdrAdditionDeduction, ref rlsBLLMessage))
                {
                    blnSuccessInsert = objDALAdditionDeduction.InsertRow(vdrAdditionDeduction, ref rintPKRowJustInserted);

                }
                else
                {
                    blnSuccessInsert = false;
                }



            }
            catch (SqlException ex_SQL)
            {
                blnSuccessInsert = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccessInsert = false;
                throw ex;
            }

            return blnSuccessInsert;
        }

        /// <summary>
        /// InsertRow takes the row sent and inserts it into the database and returns the PK value of the row inserted
        /// </summary>
        /// <param name="vdrAdditionDeduction"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns>Status of insert. True for success.</returns>
        /// <remarks>
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACBLL1516
        /// 
        /// Generation Time..................10/8/2017 8:22:18 AM
        /// </remarks>
        public bool InsertRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessInsert = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            clsAdditionDeductionValidate validate = new clsAdditionDeductionValidate();

            try
            {
                // Validation failures return false without touching the transaction. The caller
                // decides whether to roll back or commit.
                if(validate.ValidateAdditionDeduction(vdrAdditionDeduction, ref rlsBLLMessage))
                {
                    // The insert runs on the caller's connection and transaction, so it is not
                    // final until the caller commits.
                    blnSuccessInsert = objDALAdditionDeduction.InsertRow(vdrAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
                else
                {
                    blnSuccessInsert = false;
                }

                
                
            }
            catch (SqlException ex_SQL)
            {
                blnSuccessInsert = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccessInsert = false;
                throw ex;
            }

            return blnSuccessInsert;
        }

        /// <summary>
        /// UpdateRow takes the row sent and updates the corresponding row in the database using the primary key to identify the row to update
        /// </summary>
        /// <param name="vdrAdditionDeduction"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>Status of Update. True for success.<returns>
        /// <remarks>
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACBLL1516
        /// 
        /// Generation Time..................10/8/2017 8:22:18 AM
        /// </remarks>
        public bool UpdateRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessUpdate = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            clsAdditionDeductionValidate validate = new clsAdditionDeductionValidate();

            try
            {
                // A row that fails validation is never sent to the database. The messages list
                // gathers the reasons.
                if(validate.ValidateAdditionDeduction(vdrAdditionDeduction, ref rlsBLLMessage))
                {
                    blnSuccessUpdate = objDALAdditionDeduction.UpdateRow(vdrAdditionDeduction);

                }
                else
                {
                    blnSuccessUpdate = false;
                }

                
            }
            catch (SqlException ex_SQL)
            {
                blnSuccessUpdate = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccessUpdate = false;
                throw ex;
            }

            return blnSuccessUpdate;
        }

        /// <summary>
        /// UpdateRow takes the row sent and updates the corresponding row in the database using the primary key to identify the row to update
        /// </summary>
        /// <param name="vdrAdditionDeduction"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns>Status of Update. True for success.<returns>
        /// <remarks>
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACBLL1516
        /// 
        /// Generation Time..................10/8/2017 8:22:18 AM
        /// </remarks>
        public bool UpdateRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessUpdate = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            clsAdditionDeductionValidate validate = new clsAdditionDeductionValidate();

            try
            {
                // The update joins the caller's transaction, and committing or rolling it back
                // stays with the caller.
                if (validate.ValidateAdditionDeduction(vdrAdditionDeduction, ref rlsBLLMessage))
                {
                    // The update finds the row to change by its primary key, so the row must
                    // already carry the key of an existing record.
                    blnSuccessUpdate = objDALAdditionDeduction.UpdateRow(vdrAdditionDeduction, ref rcnn, ref rtrn);

                }
                else
                {
                    blnSuccessUpdate = false;
                }


            }
            catch (SqlException ex_SQL)
            {
                blnSuccessUpdate = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccessUpdate = false;
                throw ex;
            }

            return blnSuccessUpdate;
        }

        /// <summary>
        /// SaveRow takes the row sent and inserts/updates the corresponding row in the database using the primary key to identify the row to update
        /// </summary>
        /// <param name="vdrAdditionDeduction"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns>Status of Update. True for success.<returns>
        /// <remarks>
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACBLL1516
        /// 
        /// Generation Time..................10/8/2017 8:22:18 AM
        /// </remarks>
        public bool SaveRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            try
            {
                //if the pk value is set then this is an update
                if (vdrAdditionDeduction.lngPKAdditionDeduction > 0)
                {
                    blnSuccess = UpdateRow(vdrAdditionDeduction, ref rlsBLLMessage);

                }
                else
                {
                    blnSuccess = InsertRow(vdrAdditionDeduction, ref rintPKRowJustInserted, ref rlsBLLMessage);

                } //end if
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// SaveRow takes the row sent and inserts/updates the corresponding row in the database using the primary key to identify the row to update
        /// </summary>
        /// <param name="vdrAdditionDeduction"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns>Status of Update. True for success.<returns>
        /// <remarks>
        /// Source Database..................QTACADM1516
        /// Target Database..................QTACBLL1516
        /// 
        /// Generation Time..................10/8/2017 8:22:18 AM
        /// </remarks>
        public bool SaveRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            try
            {
                //if the pk value is set then this is an update
                if (vdrAdditionDeduction.lngPKAdditionDeduction > 0)
                {
                    blnSuccess = UpdateRow(vdrAdditionDeduction, ref rlsBLLMessage, ref rcnn, ref rtrn);

                }
                else
                {
                    blnSuccess = InsertRow(vdrAdditionDeduction, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);

                } //end if
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        #endregion
        
        #region === Foreign Key BLL ===
        /// <summary>
        /// This fills the caller's table with the rows whose company key matches. The same pattern
        /// follows for ledger, customer, billing rate and department.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.SelectByFKCompany(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// This fills the caller's table with the rows linked to this general ledger.
        /// </summary>
        public bool GetRowsByFKGeneralLedger(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// This fills the caller's table with the rows linked to this customer.
        /// SetAdditionDeductionForeignKeys sets the customer to zero, so a zero key selects the
        /// rows it has processed.
        /// </summary>
        public bool GetRowsByFKCustomer(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// This fills the caller's table with the rows linked to this billing rate, which is also
        /// zero after SetAdditionDeductionForeignKeys.
        /// </summary>
        public bool GetRowsByFKBillingRate(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// This fills the caller's table with the rows linked to this department.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        #endregion

        #region === Get Table References BLL ===
        
        /// <summary>
        /// The status is passed as its integer code, not as the enum type.
        /// </summary>
        public bool GetRowsByEnumPortalRowStatus(int venm, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.SelectByEnumPortalRowStatus(venm, ref rdtAdditionDeduction);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        /// <summary>
        /// The payment type is passed here as an integer code, whereas
        /// GetAdditionByPaymentTypeAndCompany takes the enum.
        /// </summary>
        public bool GetRowsByEnumPaymentType(int venm, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.SelectByEnumPaymentType(venm, ref rdtAdditionDeduction);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        /// <summary>
        /// This selects the rows by their WPK value, using the same fill-the-caller's-table
        /// pattern.
        /// </summary>
        public bool GetRowsByWPKAdditionDeduction(int vlngWPK, ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.SelectByWPKAdditionDeduction(vlngWPK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        #endregion

        #region === Foreign Key DeleteBLL ===
        
        /// <summary>
        /// This deletes every row for this company in one call.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        /// <summary>
        /// This deletes every row that references this general ledger.
        /// </summary>
        public bool DeleteRowsByFKGeneralLedger(int vintFK)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        /// <summary>
        /// This deletes every row that references this customer. Rows with customer zero match a
        /// zero key.
        /// </summary>
        public bool DeleteRowsByFKCustomer(int vintFK)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKCustomer(vintFK);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        /// <summary>
        /// This deletes every row that references this billing rate.
        /// </summary>
        public bool DeleteRowsByFKBillingRate(int vintFK)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKBillingRate(vintFK);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        /// <summary>
        /// This deletes every row that references this department. That includes a company's "None"
        /// department, which SetAdditionDeductionForeignKeys assigns.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool blnSuccess = true;
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException ex_SQL)
            {
                blnSuccess = false;
                throw ex_SQL;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        
        #endregion

        #region === foreign Key Maintenence ===

        /// <summary>
        /// Links the row to its company's default "None" department and ledger, and clears the
        /// customer and billing rate. The row is changed in place, so the caller's row is altered
        /// even when this method throws partway through. It returns true whenever it does not
        /// throw.
        /// </summary>
        public bool SetAdditionDeductionForeignKeys(ref dstAdditionDeduction.tblAdditionDeductionRow rdrAdditionDeduction)
        {
            //=== Guard ===
            if (rdrAdditionDeduction == null)
                throw new ArgumentNullException("Addition Deduction row is null.");

            //assume True at first
            bool blnSuccess = true;            
            int intFKCompany;
            List<clsBLLMessage> lstMessages = new List<clsBLLMessage>();            

            //Business Rule For Addition Deduction - Set Customer, Billing Rate & Department:
            // All Set To 'None' Where Company Is Set To 'None'
            // Department set to 'None' by default, instead of null.
            // This is due to company creation not having a department, and there is no password at this point to enter maintenance.


            clsBillingRate objBillingRate = new clsBillingRate();
            dstBillingRate.tblBillingRateDataTable dtblBillingRate = new dstBillingRate.tblBillingRateDataTable();
            clsCustomer objCustomer = new clsCustomer();
            dstCustomer.tblCustomerDataTable dtblCustomer = new dstCustomer.tblCustomerDataTable();
            clsDepartment objDepartment = new clsDepartment();
            dstDepartment.tblDepartmentDataTable dtblDepartment = new dstDepartment.tblDepartmentDataTable();
            clsGeneralLedger objGeneralLedger = new clsGeneralLedger();
            dstGeneralLedger.tblGeneralLedgerDataTable dtblGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();
            
            try
            {
                // The company key is read once here, and the lookups and the final check all use
                // this copy.
                intFKCompany = rdrAdditionDeduction.lngFKCompany;

                // Customer, billing rate and department are cleared first, so no value from an
                // earlier company survives. A row that ends up with department zero is caught by
                // the check below.
                rdrAdditionDeduction.lngFKCustomer = 0;
                rdrAdditionDeduction.lngFKBillingRate = 0;
                rdrAdditionDeduction.lngFKDepartment = 0;                


                //Does Company Have A Department? :                
                if (objDepartment.GetNoneByFKCompany(intFKCompany, ref dtblDepartment))
                {
                    // This takes the first row the lookup filled. It relies on the lookup
                    // returning true only when it has found a "None" department for this company.
                    rdrAdditionDeduction.lngFKDepartment = dtblDepartment[0].lngPKDepartment;
                }

                //Does Company have a General Ledger :                
                if (objGeneralLedger.GetNoneByFKCompany(intFKCompany, ref dtblGeneralLedger))
                {
                    // The ledger is not cleared beforehand, so if the company has no "None"
                    // ledger, the row keeps whatever ledger it already held, including the zero
                    // set by SetRowDefaults.
                    rdrAdditionDeduction.lngFKGeneralLedger = dtblGeneralLedger[0].lngPKGeneralLedger;
                }


                //====== Guard - Additional Business Rules ======

                if (intFKCompany == 0 || rdrAdditionDeduction.lngFKDepartment == 0)
                    throw new ArgumentNullException("A foreign key in tblAdditionDeduction is null.");
            }
            catch (Exception)
            {
                // This rethrows without wrapping it, so the argument exception from the check
                // below reaches the caller unchanged.
                throw;
            }

            return blnSuccess;
        }


        #endregion
    } //End Class
} //End Namespace
