/*
 * Provides business-layer access to employee AEO rows through DORVAVO.clsDALEmployeeAEO. Each call
 * makes a fresh data-layer object, and no state is held between calls. SetRowDefaults gives a row
 * neutral values before it is filled. InsertRow and UpdateRow run clsEmployeeAEOValidate and touch
 * the database only when it returns true. SaveRow chooses insert or update by key and routes
 * through those two methods, so it is validated too. Rows can be read or deleted by primary key,
 * by either foreign key, or by an enumeration value, and the SqlConnection/SqlTransaction
 * overloads let a caller group several writes into one transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsEmployeeAEO
    {
        /// <summary>
        /// Sets each listed column in place on the row passed by ref, using zero, an empty string,
        /// false or the shared default date. None of these columns is left unassigned before the
        /// row is saved. lngPKEmployeeAEO is not assigned here, so SaveRow's key test later sees
        /// whatever value the row already holds.
        /// </summary>
        public bool SetRowDefaults(ref dstEmployeeAEO.tblEmployeeAEORow rdrEmployeeAEO)
        {
            bool blnSuccess = true;

            try
            {
                // Both foreign keys start at 0. The caller has to assign the real employee and
                // lookup keys before the row is validated or written.
                rdrEmployeeAEO.lngFKEmployee = 0;
                rdrEmployeeAEO.lngFKLUAEO = 0;
                rdrEmployeeAEO.dblValue = 0;
                rdrEmployeeAEO.dblLoanAmount = 0;
                rdrEmployeeAEO.dblBFLoanAmount = 0;
                rdrEmployeeAEO.dblLoanDeduction = 0;
                rdrEmployeeAEO.dblBFLoanDeduction = 0;
                // Every date column gets DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE. Code
                // that checks whether one of these dates has been set must compare it with that
                // same constant.
                rdrEmployeeAEO.dtmRBStartDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // The reference strings start as empty strings, not null.
                rdrEmployeeAEO.strAEOReferenceNumber = "";
                rdrEmployeeAEO.dtmAEODateOfIssue = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeAEO.dtmAEODateReceived = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeAEO.dtmFinishDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrEmployeeAEO.strAOEIssuingBodyReference = "";
                // All four flag columns start false. The lngenmAEO value starts at 0 until the
                // caller assigns one.
                rdrEmployeeAEO.blnAEOApplyAdminCharge = false;
                rdrEmployeeAEO.dblProtectedEarnings = 0;
                rdrEmployeeAEO.blnPaymentsFinished = false;
                rdrEmployeeAEO.blnCAOEARequired = false;
                rdrEmployeeAEO.lngenmAEO = 0;
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads the row keyed by vintPK into the caller's table through SelectRow. The table is
        /// passed by ref so the data layer fills the caller's instance.
        /// </summary>
        public bool GetEmployeeAEORow(int vintPK, ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.SelectRow(vintPK, ref rdtEmployeeAEO);
            }
            catch (SqlException sqlex)
            {
                // The exception is rethrown, so a database failure reaches the caller as an
                // exception. false is returned only by the data layer or by validation.
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads rows through SelectRows, which takes no filter argument. Any limit on which rows
        /// come back is set in the data layer.
        /// </summary>
        public bool GetEmployeeAEORows(ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.SelectRows(ref rdtEmployeeAEO);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes the single row keyed by vintPK. No validation is run before the delete.
        /// </summary>
        public bool DeleteEmployeeAEORow(int vintPK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// DeleteRows takes no key, so what it removes is decided wholly by the data layer.
        /// </summary>
        public bool DeleteEmployeeAEORows()
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// If ValidateEmployeeAEO returns false, the method returns false, no insert is attempted,
        /// and rintPKRowJustInserted keeps its incoming value. If validation passes, the data
        /// layer's InsertRow receives rintPKRowJustInserted by ref to report the new key.
        /// </summary>
        public bool InsertRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();
            clsEmployeeAEOValidate objValidateEmployeeAEO = new clsEmployeeAEOValidate();

            try
            {
                if (objValidateEmployeeAEO.ValidateEmployeeAEO(vdrEmployeeAEO, ref rlsBLLMessage))
                {
                    blnSuccess = objEmployeeAEO.InsertRow(vdrEmployeeAEO, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Follows the same validate-then-insert flow, with the caller's connection and transaction
        /// forwarded by ref. Committing, rolling back and closing are left to the caller. A false
        /// result therefore does not by itself undo earlier writes in that transaction.
        /// </summary>
        public bool InsertRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();
            clsEmployeeAEOValidate objValidateEmployeeAEO = new clsEmployeeAEOValidate();

            try
            {
                if (objValidateEmployeeAEO.ValidateEmployeeAEO(vdrEmployeeAEO, ref rlsBLLMessage))
                {
                    blnSuccess = objEmployeeAEO.InsertRow(vdrEmployeeAEO, ref rintPKRowJustInserted,
                                                          ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validates the row and updates it only when validation passes. Otherwise it returns false
        /// with no database call.
        /// </summary>
        public bool UpdateRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();
            clsEmployeeAEOValidate objValidateEmployeeAEO = new clsEmployeeAEOValidate();

            try
            {
                if (objValidateEmployeeAEO.ValidateEmployeeAEO(vdrEmployeeAEO, ref rlsBLLMessage))
                {
                    blnSuccess = objEmployeeAEO.UpdateRow(vdrEmployeeAEO);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// This transactional update passes rcnn and rtrn through so the update joins the caller's
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();
            clsEmployeeAEOValidate objValidateEmployeeAEO = new clsEmployeeAEOValidate();

            try
            {
                if (objValidateEmployeeAEO.ValidateEmployeeAEO(vdrEmployeeAEO, ref rlsBLLMessage))
                {
                    blnSuccess = objEmployeeAEO.UpdateRow(vdrEmployeeAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Chooses update or insert by key, going through this class's own methods so validation
        /// runs on both paths. For example, lngPKEmployeeAEO 7 calls UpdateRow and
        /// rintPKRowJustInserted is left as passed. A key of 0 calls InsertRow, which hands
        /// rintPKRowJustInserted to the data layer only if validation succeeds.
        /// </summary>
        public bool SaveRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrEmployeeAEO.lngPKEmployeeAEO > 0)
                {
                    blnSuccess = UpdateRow(vdrEmployeeAEO, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = InsertRow(vdrEmployeeAEO, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Uses the same key test as the SaveRow above, but calls the transactional overloads.
        /// Because rcnn and rtrn are passed by ref at every level, any reassignment made further
        /// down reaches the caller's variables.
        /// </summary>
        public bool SaveRow(dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrEmployeeAEO.lngPKEmployeeAEO > 0)
                {
                    blnSuccess = UpdateRow(vdrEmployeeAEO, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrEmployeeAEO, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Loads the rows whose employee foreign key equals vintFK through SelectByFKEmployee. With
        /// no match, the result depends on the data layer.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK,
                            ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.SelectByFKEmployee(vintFK, ref rdtEmployeeAEO);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads rows by the lookup foreign key through SelectByFKLUAEO, following the same pattern
        /// as GetRowsByFKEmployee.
        /// </summary>
        public bool GetRowsByFKLUAEO(int vintFK,
                            ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.SelectByFKLUAEO(vintFK, ref rdtEmployeeAEO);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Passes venm to SelectByEnumAEO. The filtering itself is done in the data layer, not
        /// here.
        /// </summary>
        public bool GetRowsByEnumAEO(int venm,
                            ref dstEmployeeAEO.tblEmployeeAEODataTable rdtEmployeeAEO)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.SelectByEnumAEO(venm, ref rdtEmployeeAEO);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes rows by employee foreign key through DeleteByFKEmployee. This is a bulk delete
        /// with no validator call, so any check must come before it.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes rows by lookup foreign key through DeleteByFKLUAEO. As with the employee form,
        /// nothing is checked here before the delete.
        /// </summary>
        public bool DeleteRowsByFKLUAEO(int vintFK)
        {
            bool blnSuccess = true;
            DORVAVO.clsDALEmployeeAEO objEmployeeAEO = new DORVAVO.clsDALEmployeeAEO();

            try
            {
                blnSuccess = objEmployeeAEO.DeleteByFKLUAEO(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnSuccess = false;
                throw sqlex;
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
