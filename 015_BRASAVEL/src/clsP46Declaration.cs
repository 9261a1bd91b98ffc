/*
 * Business-layer wrapper over clsDALP46Declaration for tblP46Declaration rows. It reads rows by
 * key, all at once or by employee foreign key, deletes them the same three ways, and writes them
 * through insert, update and save. Every method creates a fresh data-layer object for its single
 * call, and the class keeps no fields. Insert and update run clsP46DeclarationValidate first and
 * reach the data layer only when it returns true, while SaveRow picks insert or update from the
 * row's key and calls the data layer directly. Each write has one form that leaves connection
 * handling to the data layer and one that takes the caller's SqlConnection and SqlTransaction by
 * reference.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsP46Declaration
    {
        #region Row Methods

        #region GetByPK
        /// <summary>
        /// Get a tblP46Declaration row from the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the row</param>
        /// <param name="rdtP46Declaration">tblP46DeclarationDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetP46DeclarationRow(int vintPK, ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            try
            {
                // A new data-layer object per call, so nothing is cached or carried over between
                // calls on this class.
                clsDALP46Declaration cls = new clsDALP46Declaration();

                // The boolean and the contents of rdtP46Declaration come straight from SelectRow;
                // this method adds no check that a row was found, so callers rely on the data
                // layer's meaning of true and false.
                return cls.SelectRow(vintPK, ref rdtP46Declaration);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                // Errors are not turned into a false result: SqlException and every other
                // exception are thrown on to the caller.
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region GetAll
        /// <summary>
        /// Get all tblP46Declaration rows.
        /// </summary>
        /// <param name="rdtP46Declaration">tblP46DeclarationDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetP46DeclarationRows(ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            try
            {
                clsDALP46Declaration cls = new clsDALP46Declaration();

                // Fills the caller's table with whatever SelectRows returns; what an empty table
                // yields is decided by the data layer.
                return cls.SelectRows(ref rdtP46Declaration);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteByPK
        /// <summary>
        /// Deletes a tblP46Declaration row based on the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the row</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteP46DeclarationRow(int vintPK)
        {
            try
            {
                clsDALP46Declaration cls = new clsDALP46Declaration();

                // vintPK is passed on without a range check, so a zero or negative key reaches the
                // data layer as is.
                return cls.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteRows
        /// <summary>
        /// Deletes all tblP46Declaration rows.
        /// </summary>
        /// <returns>Boolean</returns>
        public Boolean DeleteP46DeclarationRows()
        {
            try
            {
                clsDALP46Declaration cls = new clsDALP46Declaration();

                // Removes every tblP46Declaration row through the data layer, with no filter at
                // this level; DeleteRowsByFKEmployee limits a delete to one employee.
                return cls.DeleteRows();
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region InsertRow
        /// <summary>
        /// Insert a tblP46Declaration row.
        /// </summary>
        /// <param name="vdrP46Declaration">tblP46DeclarationRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Every path that returns sets this, either to false in the validation branch or to
            // the data layer's InsertRow result.
            bool blnRtn = true;

            clsDALP46Declaration cls = new clsDALP46Declaration();
            clsP46DeclarationValidate clsP46DeclarationValidate = new clsP46DeclarationValidate();

            try
            {
                //Validate
                if (clsP46DeclarationValidate.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    // Reached only when validation returns true; rintPKRowJustInserted is handed
                    // to the data layer by reference so it can report the new row's key.
                    blnRtn = cls.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row returns false without touching the database, and
                    // rintPKRowJustInserted keeps the value the caller passed in. rlsBLLMessage
                    // went to the validator by reference, so callers look there to tell a rejected
                    // row from a failed write.
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Insert a tblP46Declaration row.
        /// </summary>
        /// <param name="vdrP46Declaration">tblP46DeclarationRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALP46Declaration cls = new clsDALP46Declaration();
            clsP46DeclarationValidate clsP46DeclarationValidate = new clsP46DeclarationValidate();

            try
            {
                //Validate
                if (clsP46DeclarationValidate.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    // Same validation gate as the overload above, but the write runs on the
                    // caller's rcnn and rtrn; this class neither opens, commits, rolls back nor
                    // closes them, so the caller decides the insert's fate if later steps in that
                    // transaction fail.
                    blnRtn = cls.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Validation failure returns before rtrn is used, so nothing is written inside
                    // the caller's transaction; the caller still chooses whether to roll back or
                    // carry on.
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #region UpdateRow
        /// <summary>
        /// Updates a tblP46Declaration row.
        /// </summary>
        /// <param name="vdrP46Declaration">tblP46DeclarationRow - data row</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALP46Declaration cls = new clsDALP46Declaration();
            clsP46DeclarationValidate clsP46DeclarationValidate = new clsP46DeclarationValidate();

            try
            {
                //Validate
                if (clsP46DeclarationValidate.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    // Mirrors InsertRow: only a row that passes clsP46DeclarationValidate reaches
                    // the data layer, and no key comes back because the row already carries one.
                    blnRtn = cls.UpdateRow(vdrP46Declaration);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Updates a tblP46Declaration row.
        /// </summary>
        /// <param name="vdrP46Declaration">tblP46DeclarationRow - data row</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALP46Declaration cls = new clsDALP46Declaration();
            clsP46DeclarationValidate clsP46DeclarationValidate = new clsP46DeclarationValidate();

            try
            {
                //Validate
                if (clsP46DeclarationValidate.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    // Transactional update: the same validation gate, then the update runs on the
                    // caller's rcnn and rtrn.
                    blnRtn = cls.UpdateRow(vdrP46Declaration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #region SaveRow
        /// <summary>
        /// Saves a tblP46Declaration row.
        /// </summary>
        /// <param name="vdrP46Declaration">tblP46DeclarationRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Unlike InsertRow and UpdateRow, this path calls the data layer directly.
            // clsP46DeclarationValidate is not run here, and rlsBLLMessage is not written.
            bool blnRtn = true;

            clsDALP46Declaration cls = new clsDALP46Declaration();

            try
            {
                // A positive key is treated as an existing row and updated, while zero or a
                // negative key is treated as new. Example: lngPKP46Declaration = 15 goes to
                // UpdateRow and leaves rintPKRowJustInserted alone, while lngPKP46Declaration = 0
                // goes to InsertRow, which reports the new key through rintPKRowJustInserted.
                if (vdrP46Declaration.lngPKP46Declaration > 0)
                {
                    blnRtn = cls.UpdateRow(vdrP46Declaration);
                }
                else
                {
                    blnRtn = cls.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        /// <summary>
        /// Saves a tblP46Declaration row.
        /// </summary>
        /// <param name="vdrP46Declaration">tblP46DeclarationRow - data row</param>
        /// <param name="rintPKRowJustInserted">int - PK of last row inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage</param>
        /// <param name="rcnn">SqlConnection</param>
        /// <param name="rtrn">SqlTransaction</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALP46Declaration cls = new clsDALP46Declaration();

            try
            {
                // Same insert-or-update choice as the overload above, with both branches running
                // on the caller's rcnn and rtrn and, as there, without the validator.
                if (vdrP46Declaration.lngPKP46Declaration > 0)
                {
                    blnRtn = cls.UpdateRow(vdrP46Declaration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = cls.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #endregion

        #region FK Methods

        #region GetRowsByFK
        /// <summary>
        /// Gets P46 Declaration records by the FK of Employee
        /// </summary>
        /// <param name="vintFK">int - FK of Employee</param>
        /// <param name="rdtP46Declaration">DataTable - returned P46 Declaration rows</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKEmployee(int vintFK, ref dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            try
            {
                clsDALP46Declaration cls = new clsDALP46Declaration();

                // Fills rdtP46Declaration with the rows whose employee foreign key equals vintFK;
                // what the boolean means when nothing matches is decided by SelectByFKEmployee.
                return cls.SelectByFKEmployee(vintFK, ref rdtP46Declaration);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #region DeleteByFK
        /// <summary>
        /// Deletes P46 Declaration records by the FK of Employee
        /// </summary>
        /// <param name="vintFK">int - FK of Employee</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKEmployee(int vintFK)
        {
            try
            {
                clsDALP46Declaration cls = new clsDALP46Declaration();

                // Deletes every declaration row for employee vintFK in one data-layer call; this
                // method takes no connection or transaction, so the delete cannot join a caller's
                // transaction.
                return cls.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException e)
            {
                throw e;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
        #endregion

        #endregion

    }
}
