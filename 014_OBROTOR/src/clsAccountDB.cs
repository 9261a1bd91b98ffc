/*
 * Wraps account database row operations in a business layer. Each public method creates a fresh
 * clsDALAccountDB, forwards the call to it and returns its bool result, rethrowing any exception.
 * Insert and update first run clsAccountDBValidate.ValidateAccountDB and reach the data layer only
 * if it returns true. SaveRow instead chooses between update and insert by the row's key.
 * Overloads that take a connection and transaction by ref pass them through unchanged, so the
 * write runs inside the caller's transaction. The class holds no fields, so no state carries from
 * one call to the next.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using Datasets = DORVAVO.Datasets;

namespace BRASAVEL
{
    public class clsAccountDB
    {
        /// <summary>
        /// Loads the row whose key is vintPK into rdtAccountDB, which is handed by ref to SelectRow
        /// for filling; the bool returned is whatever SelectRow reports.
        /// </summary>
        public bool GetAccountDBRow(int vintPK, ref Datasets.Standard.dstAccountDB.tblAccountDBDataTable rdtAccountDB)
        {
            bool returnBool = true;
            // A new data-layer object is created on every call rather than kept in a field, so
            // each method stands alone.
            clsDALAccountDB lAccountDB = new clsDALAccountDB();

            try
            {
                returnBool = lAccountDB.SelectRow(vintPK, ref rdtAccountDB);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // Setting false here has no visible effect because the exception is rethrown at
                // once; callers get the exception, not a false return, and the same holds in every
                // catch block below.
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Fills rdtAccountDB from SelectRows, which takes no key or filter argument; the result is
        /// SelectRows' bool.
        /// </summary>
        public bool GetAccountDBRows(ref Datasets.Standard.dstAccountDB.tblAccountDBDataTable rdtAccountDB)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();

            try
            {
                returnBool = lAccountDB.SelectRows(ref rdtAccountDB);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Deletes the single row keyed by vintPK and returns DeleteRow's bool.
        /// </summary>
        public bool DeleteAccountDBRow(int vintPK)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();

            try
            {
                returnBool = lAccountDB.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Passes no key or filter to DeleteRows and returns its bool.
        /// </summary>
        public bool DeleteAccountDBRows()
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();

            try
            {
                returnBool = lAccountDB.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Validate-then-insert: the data layer is reached only when ValidateAccountDB returns
        /// true, and rintPKRowJustInserted is handed on by ref to the data layer's InsertRow.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();
            clsAccountDBValidate lAccountDBValidate = new clsAccountDBValidate();

            try
            {
                if (lAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage) == true)
                {
                    returnBool = lAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation returns false without any database call; the caller can
                    // then inspect rlsBLLMessage, which the validator received by ref.
                    returnBool = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Same validate-then-insert flow, but the insert runs on the caller's connection and
        /// transaction; this method neither commits, rolls back nor closes them, so the outcome
        /// stays under the caller's control.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();
            clsAccountDBValidate lAccountDBValidate = new clsAccountDBValidate();

            try
            {
                if (lAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage) == true)
                {
                    returnBool = lAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    returnBool = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Validates the row and then updates it; if validation fails, it returns false and makes
        /// no database call.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow vdrAccountDB, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();
            clsAccountDBValidate lAccountDBValidate = new clsAccountDBValidate();

            try
            {
                if (lAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage) == true)
                {
                    returnBool = lAccountDB.UpdateRow(vdrAccountDB);
                }
                else
                {
                    returnBool = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Transactional form of UpdateRow: rcnn and rtrn are forwarded by ref to the data layer,
        /// and commit or rollback remains with the caller.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow vdrAccountDB, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();
            clsAccountDBValidate lAccountDBValidate = new clsAccountDBValidate();

            try
            {
                if (lAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage) == true)
                {
                    returnBool = lAccountDB.UpdateRow(vdrAccountDB, ref rcnn, ref rtrn);
                }
                else
                {
                    returnBool = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Upsert that calls the data layer directly, with no ValidateAccountDB step before the
        /// write.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();

            try
            {
                // A positive key means the row is updated, for example lngPKAccountDB 42 updates
                // row 42; zero or a negative value, such as 0 on a new row, routes to insert, and
                // rintPKRowJustInserted is handed on by ref.
                if (vdrAccountDB.lngPKAccountDB > 0)
                {
                    returnBool = lAccountDB.UpdateRow(vdrAccountDB);
                }
                else
                {
                    returnBool = lAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Same key test as the other SaveRow, with the caller's connection and transaction
        /// forwarded to whichever data-layer call the key selects.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();

            try
            {
                if (vdrAccountDB.lngPKAccountDB > 0)
                {
                    returnBool = lAccountDB.UpdateRow(vdrAccountDB, ref rcnn, ref rtrn);
                }
                else
                {
                    returnBool = lAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Fills rdtAccountDB with the rows SelectByFKAccount returns for the foreign key vintFK;
        /// the table is passed by ref so the data layer can fill it.
        /// </summary>
        public bool GetRowsByFKAccount(int vintFK, ref Datasets.Standard.dstAccountDB.tblAccountDBDataTable rdtAccountDB)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();

            try
            {
                returnBool = lAccountDB.SelectByFKAccount(vintFK, ref rdtAccountDB);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

        /// <summary>
        /// Deletes by the foreign key vintFK rather than by the primary key, and returns
        /// DeleteByFKAccount's bool.
        /// </summary>
        public bool DeleteRowsByFKAccount(int vintFK)
        {
            bool returnBool = true;
            clsDALAccountDB lAccountDB = new clsDALAccountDB();

            try
            {
                returnBool = lAccountDB.DeleteByFKAccount(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                returnBool = false;
                throw ex;
            }
            catch (Exception ex)
            {
                returnBool = false;
                throw ex;
            }

            return returnBool;
        }

    }
}
