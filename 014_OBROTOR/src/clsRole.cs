/*
 * Gives callers one entry point for reading, deleting and writing role rows. Each request goes to
 * a newly created clsDALRole, and the outcome comes back as a boolean. Reads fill a typed role
 * DataTable that the caller passes by reference, so the caller owns the table and sees the rows
 * after the call. Inserts and updates run clsRoleValidate.ValidateRole first and reach the DAL
 * only when it returns true, while SaveRow picks update or insert from the row's key. Overloads
 * that take a SqlConnection and SqlTransaction hand them to the DAL so the work can join the
 * caller's transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard;


namespace OBROTOR
{
    public class clsRole
    {

        #region Datasource Methods
        /// <summary>
        /// Loads the role with key vintPK into rdtRole through clsDALRole.SelectRow, and the result
        /// is the DAL's own boolean. No instance state is kept, so each call builds its own DAL
        /// object.
        /// </summary>
        public bool GetRoleRow(int vintPK, ref dstRole.tblRoleDataTable rdtRole)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole= new clsDALRole();

            try
            {
                blnRetVal = objDALRole.SelectRow(vintPK, ref rdtRole);
            }
            catch (SqlException ex)
            {
                // Database errors are rethrown to the caller instead of becoming a false result,
                // so a false return from this method comes only from the DAL.
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Fills rdtRole with the rows clsDALRole.SelectRows returns; this layer applies no filter
        /// of its own.
        /// </summary>
        public bool GetRoleRows(ref dstRole.tblRoleDataTable rdtRole)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();

            try
            {
                blnRetVal = objDALRole.SelectRows(ref rdtRole);
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Deletes the role with key vintPK; this layer adds no checks before handing the key to
        /// clsDALRole.DeleteRow.
        /// </summary>
        public bool DeleteRoleRow(int vintPK)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();

            try
            {
                blnRetVal = objDALRole.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Takes no key or filter, so this layer does not narrow whatever clsDALRole.DeleteRows
        /// removes.
        /// </summary>
        public bool DeleteRoleRows()
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();

            try
            {
                blnRetVal = objDALRole.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Validates the row and then inserts it; on success the DAL places the new key in
        /// rintPKRowJustInserted. Validation feedback goes into rlsBLLMessage, which is passed on
        /// as given.
        /// </summary>
        public bool InsertRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();
            clsRoleValidate objRoleValidate = new clsRoleValidate();
           
            try
            {
                // When validation fails, the database is not touched and false is returned.
                // rintPKRowJustInserted then keeps the caller's value, and any messages stay in
                // rlsBLLMessage as ValidateRole left them.
                if (objRoleValidate.ValidateRole(vdrRole, ref rlsBLLMessage))
                {
                    blnRetVal = objDALRole.InsertRow(vdrRole, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Follows the same validate-then-insert flow, but the insert runs on the caller's
        /// connection and transaction. This method itself neither opens, commits, rolls back nor
        /// disposes them.
        /// </summary>
        public bool InsertRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();
            clsRoleValidate objRoleValidate = new clsRoleValidate();
           
            try
            {
                if (objRoleValidate.ValidateRole(vdrRole, ref rlsBLLMessage))
                {
                    blnRetVal = objDALRole.InsertRow(vdrRole, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Validates the row and then updates the existing role; no key is passed separately, so
        /// the DAL works from the row itself.
        /// </summary>
        public bool UpdateRow(dstRole.tblRoleRow vdrRole, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();
            clsRoleValidate objRoleValidate = new clsRoleValidate();

            try
            {
                if (objRoleValidate.ValidateRole(vdrRole, ref rlsBLLMessage))
                {
                    blnRetVal = objDALRole.UpdateRow(vdrRole);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Transactional form of UpdateRow: the connection and transaction pass straight to the
        /// DAL, letting the update share a transaction with other statements.
        /// </summary>
        public bool UpdateRow(dstRole.tblRoleRow vdrRole, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();
            clsRoleValidate objRoleValidate = new clsRoleValidate();

            try
            {
                if (objRoleValidate.ValidateRole(vdrRole, ref rlsBLLMessage))
                {
                    blnRetVal = objDALRole.UpdateRow(vdrRole, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Chooses the operation from lngPKRole and calls clsDALRole directly. With 0 the row is
        /// new and is inserted, and rintPKRowJustInserted receives its key. With 42 the existing
        /// row is updated, and rintPKRowJustInserted stays as passed in.
        /// </summary>
        public bool SaveRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();

            try
            {
                // Any key of zero or below, negative values included, takes the insert branch.
                if (vdrRole.lngPKRole > 0)
                {
                    blnRetVal = objDALRole.UpdateRow(vdrRole);
                }
                else
                {
                    blnRetVal = objDALRole.InsertRow(vdrRole, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Makes the same key-based choice as the other SaveRow, but on the caller's connection and
        /// transaction, so the insert or update can be grouped with other statements.
        /// </summary>
        public bool SaveRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALRole objDALRole = new clsDALRole();

            try
            {
                if (vdrRole.lngPKRole > 0)
                {
                    blnRetVal = objDALRole.UpdateRow(vdrRole, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = objDALRole.InsertRow(vdrRole, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        #endregion
    }
}
