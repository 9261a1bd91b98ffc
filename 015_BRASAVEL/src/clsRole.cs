/*
 * Business-layer wrapper around clsDALRole: each method creates a fresh DAL object, forwards the
 * call and returns its bool, and any exception reaches the caller. InsertRow and UpdateRow first
 * run clsRoleValidate.ValidateRole, which receives rlsBLLMessage, and they skip the database and
 * return false when validation fails. SaveRow chooses update or insert by the primary key and goes
 * to the DAL without validating. The overloads taking a SqlConnection and SqlTransaction pass them
 * on, so the write joins a transaction the caller owns and must commit or roll back.
 */
namespace BRASAVEL
{
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using DORVAVO;
    using DORVAVO.Datasets.Standard;
    public class clsRole
    {
        /// <summary>
        /// Fills rdtRole with the role whose key is vintPK; the bool comes straight from SelectRow.
        /// </summary>
        public bool GetRoleRow(int vintPK, ref dstRole.tblRoleDataTable rdtRole)
        {
            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();

            try
            {
                blnReturn = clsDAL.SelectRow(vintPK, ref rdtRole);
            }

            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Loads every role row into rdtRole.
        /// </summary>
        public bool GetRoleRows(ref dstRole.tblRoleDataTable rdtRole)
        {
            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();

            try
            {
                blnReturn = clsDAL.SelectRows(ref rdtRole);
            }

            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Deletes the single role whose key is vintPK.
        /// </summary>
        public bool DeleteRoleRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();

            try
            {
                blnReturn = clsDAL.DeleteRow(vintPK);
            }

            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Asks the DAL to delete all role rows at once, with no filter and no validation.
        /// </summary>
        public bool DeleteRoleRows()
        {
            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();

            try
            {
                blnReturn = clsDAL.DeleteRows();
            }

            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validates first; only a valid row reaches the DAL, and on success rintPKRowJustInserted
        /// receives the key of the new row.
        /// </summary>
        public bool InsertRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();
            clsRoleValidate clsValidate = new clsRoleValidate();

            try
            {
                // When validation fails, the reasons are in rlsBLLMessage and no database call is
                // made.
                if (clsValidate.ValidateRole(vdrRole, ref rlsBLLMessage))
                {
                    blnReturn = clsDAL.InsertRow(vdrRole, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }           

            return blnReturn;
        }

        /// <summary>
        /// Same as the other InsertRow, but the insert runs on rcnn within rtrn; this method
        /// neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();
            clsRoleValidate clsValidate = new clsRoleValidate();

            try
            {
                if (clsValidate.ValidateRole(vdrRole, ref rlsBLLMessage))
                {
                    blnReturn = clsDAL.InsertRow(vdrRole, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validates and then updates the existing row; the row's own key picks the record to
        /// change.
        /// </summary>
        public bool UpdateRow(dstRole.tblRoleRow vdrRole, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();
            clsRoleValidate clsValidate = new clsRoleValidate();

            try
            {
                if (clsValidate.ValidateRole(vdrRole, ref rlsBLLMessage))
                {
                    blnReturn = clsDAL.UpdateRow(vdrRole);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }           

            return blnReturn;
        }
        /// <summary>
        /// Transactional form of UpdateRow; rcnn and rtrn go to the DAL unchanged.
        /// </summary>
        public bool UpdateRow(dstRole.tblRoleRow vdrRole, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();
            clsRoleValidate clsValidate = new clsRoleValidate();

            try
            {
                if (clsValidate.ValidateRole(vdrRole, ref rlsBLLMessage))
                {
                    blnReturn = clsDAL.UpdateRow(vdrRole, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Skips validation, so a row ValidateRole would reject can still be written through this
        /// path; rlsBLLMessage is not used.
        /// </summary>
        public bool SaveRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();

            try
            {
                // A positive key means the row already exists, so 5 updates row 5, while 0 or a
                // negative key inserts and returns the new key in rintPKRowJustInserted.
                if (vdrRole.lngPKRole > 0)
                {
                    blnReturn = clsDAL.UpdateRow(vdrRole);
                }
                else
                {
                    blnReturn = clsDAL.InsertRow(vdrRole, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Same insert-or-update choice as the other SaveRow, run on the caller's connection and
        /// transaction.
        /// </summary>
        public bool SaveRow(dstRole.tblRoleRow vdrRole, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturn = true;
            clsDALRole clsDAL = new clsDALRole();

            try
            {
                if (vdrRole.lngPKRole > 0)
                {
                    blnReturn = clsDAL.UpdateRow(vdrRole, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = clsDAL.InsertRow(vdrRole, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SqlExc)
            {
                blnReturn = false;
                throw SqlExc;
            }
            catch (Exception Exc)
            {
                blnReturn = false;
                throw Exc;
            }

            return blnReturn;
        }
    }
}
