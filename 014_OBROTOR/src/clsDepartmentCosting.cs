/*
 * Passes read, delete, insert, update and save requests for department costing rows from the
 * business tier to clsDALDepartmentCosting. Each method creates its own data-tier object, so the
 * class keeps no state between calls. Insert and update first run clsDepartmentCostingValidate and
 * reach the database only when it returns true. Each write has a second overload that passes a
 * caller's SqlConnection and SqlTransaction through. Every method returns the data tier's bool and
 * rethrows any exception, so false comes back only when validation or the data tier itself reports
 * failure.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// ----------------------------------------------------------------------------------------------------------------------------------------
    /// <summary>
    /// This class is part of the second or business or logic tier of my multitiered/three layer database application.
    /// This class passes all input output functions for the table it is assigned to through to the data tier.
    /// </summary>
    /// ----------------------------------------------------------------------------------------------------------------------------------------
    public class clsDepartmentCosting
    {
        /// <summary>
        /// Fetches a single row by primary key; the typed table is passed by ref so the data tier
        /// can fill or replace it, and the caller reads the result from that table rather than from
        /// the return value.
        /// </summary>
        public bool GetDepartmentCostingRow(int vintPK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            try
            {
                blnSuccess = objClsDALDepartmentCosting.SelectRow(vintPK, ref rdtDepartmentCosting);
            }
            catch (SqlException SQLex)
            {
                // Setting false has no effect on the result here, because the throw leaves the
                // method before the return; every catch block in this class follows the same
                // pattern.
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Fetches every row the data tier's SelectRows returns into the caller's typed table; no
        /// filter or key is applied at this level.
        /// </summary>
        public bool GetDepartmentCostingRows(ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            try
            {
                
                blnSuccess = objClsDALDepartmentCosting.SelectRows(ref rdtDepartmentCosting);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes one row by primary key; no validation or existence check runs first, so the
        /// outcome depends entirely on the data tier's DeleteRow result.
        /// </summary>
        public bool DeleteDepartmentCostingRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            try
            {
                blnSuccess = objClsDALDepartmentCosting.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Takes no key or filter and hands the call straight to the data tier's DeleteRows, so
        /// callers must be sure a bulk delete is intended.
        /// </summary>
        public bool DeleteDepartmentCostingRows()
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            try
            {
                blnSuccess = objClsDALDepartmentCosting.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Inserts a new row on the data tier's own connection, after validation; the new key comes
        /// back through rintPKRowJustInserted and any rule violations through rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            clsDepartmentCostingValidate objClsDepartmentCostingValidate = new clsDepartmentCostingValidate();
            try
            {

                // Validation must come first: when it returns false the insert is skipped
                // entirely, no database call is made, and the reasons are left in rlsBLLMessage
                // for the caller.
                if (objClsDepartmentCostingValidate.ValidateDepartmentCosting(vdrDepartmentCosting, ref rlsBLLMessage))
                {
                    blnSuccess = objClsDALDepartmentCosting.InsertRow(vdrDepartmentCosting, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation is the one path where false is returned without an
                    // exception, and rintPKRowJustInserted keeps whatever value the caller passed
                    // in.
                    blnSuccess = false;
                }

            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Same insert flow, but the caller's open connection and transaction are handed through
        /// unchanged so several writes can share one transaction; this method neither opens,
        /// commits, rolls back nor disposes them.
        /// </summary>
        public bool InsertRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            clsDepartmentCostingValidate objClsDepartmentCostingValidate = new clsDepartmentCostingValidate();
            try
            {

                if (objClsDepartmentCostingValidate.ValidateDepartmentCosting(vdrDepartmentCosting, ref rlsBLLMessage))
                {
                    blnSuccess = objClsDALDepartmentCosting.InsertRow(vdrDepartmentCosting, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Updates an existing row after the same validation gate as InsertRow; on failed
        /// validation no update is sent and false is returned with messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            clsDepartmentCostingValidate objClsDepartmentCostingValidate = new clsDepartmentCostingValidate();
            try
            {
                if (objClsDepartmentCostingValidate.ValidateDepartmentCosting(vdrDepartmentCosting, ref rlsBLLMessage))
                {
                    blnSuccess = objClsDALDepartmentCosting.UpdateRow(vdrDepartmentCosting);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Transactional update: validation runs first, then the row is written using the caller's
        /// connection and transaction, which stay under the caller's control.
        /// </summary>
        public bool UpdateRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            clsDepartmentCostingValidate objClsDepartmentCostingValidate = new clsDepartmentCostingValidate();
            try
            {
                if (objClsDepartmentCostingValidate.ValidateDepartmentCosting(vdrDepartmentCosting, ref rlsBLLMessage))
                {
                    blnSuccess = objClsDALDepartmentCosting.UpdateRow(vdrDepartmentCosting, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Chooses between update and insert from the row's key, calling the data tier directly, so
        /// clsDepartmentCostingValidate is not run and nothing is added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();

            try
            {
                // A positive key means the row already exists: a row with lngPKDepartmentCosting
                // 17 is updated, while 0 or any negative value leads to an insert.
                if (vdrDepartmentCosting.lngPKDepartmentCosting > 0)
                {
                   blnSuccess=  objClsDALDepartmentCosting.UpdateRow(vdrDepartmentCosting);
                }
                else
                {
                    // Only this branch sets rintPKRowJustInserted; after an update it keeps the
                    // value the caller passed in.
                    blnSuccess = objClsDALDepartmentCosting.InsertRow(vdrDepartmentCosting,ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of SaveRow: the same key test picks update or insert, and both use
        /// the caller's connection and transaction without validation.
        /// </summary>
        public bool SaveRow(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();

            try
            {
                // Same rule as the non-transactional SaveRow: key greater than zero updates,
                // anything else inserts and returns the new key through rintPKRowJustInserted.
                if (vdrDepartmentCosting.lngPKDepartmentCosting > 0)
                {
                    blnSuccess = objClsDALDepartmentCosting.UpdateRow(vdrDepartmentCosting,ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objClsDALDepartmentCosting.InsertRow(vdrDepartmentCosting, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Loads the rows linked to one employee foreign key into the caller's typed table; an
        /// employee with no rows is handled however SelectByFKEmployee reports it.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            try
            {
                blnSuccess = objClsDALDepartmentCosting.SelectByFKEmployee(vintFK, ref rdtDepartmentCosting);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Loads the rows linked to one department foreign key into the caller's typed table, using
        /// the same ref-table pattern as the other reads.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref dstDepartmentCosting.tblDepartmentCostingDataTable rdtDepartmentCosting)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            try
            {
                blnSuccess = objClsDALDepartmentCosting.SelectByFKDepartment(vintFK, ref rdtDepartmentCosting);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Deletes every row linked to the given employee key in one data-tier call, without
        /// validation or a transaction parameter.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            try
            {
                blnSuccess = objClsDALDepartmentCosting.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Deletes every row linked to the given department key in one data-tier call; like the
        /// other deletes it cannot join a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDepartmentCosting objClsDALDepartmentCosting = new clsDALDepartmentCosting();
            try
            {
                blnSuccess = objClsDALDepartmentCosting.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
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
