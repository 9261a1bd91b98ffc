/*
 * Wraps clsDALReportImportAnomaly for report import anomaly rows. It selects and deletes by key,
 * across the whole table, or by user foreign key, and also inserts, updates and saves. Inserts and
 * updates first call clsReportImportAnomalyValidate and reach the data layer only when it passes,
 * and SaveRow goes through those same InsertRow and UpdateRow methods, so saving validates too.
 * Insert, update and save each have a second overload that carries the caller's SqlConnection and
 * SqlTransaction by ref, so the write joins the caller's transaction. The methods rethrow
 * exceptions and otherwise return the flag from the validator or the data layer.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using BRASAVEL;
namespace BRASAVEL
{
    public class clsReportImportAnomaly
    {

        #region "Selects"

        /// <summary>
        /// Fills rdtReportImportAnomaly with the row keyed vintPK and returns the data layer's
        /// flag.
        /// </summary>
        public bool GetReportImportAnomalyRow(int vintPK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();

            try
            {
                success = clsDALReportImportAnomaly.SelectRow(vintPK, ref rdtReportImportAnomaly);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Loads the rows that the data layer's SelectRows returns into the caller's table; no
        /// filter is applied here.
        /// </summary>
        public bool GetReportImportAnomalyRows(ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();

            try
            {
                success = clsDALReportImportAnomaly.SelectRows(ref rdtReportImportAnomaly);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }
        #endregion

        #region "Deletes"

        /// <summary>
        /// Deletes the row keyed vintPK; exceptions from the data layer reach the caller.
        /// </summary>
        public bool DeleteReportImportAnomalyRow(int vintPK)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();

            try
            {
                success = clsDALReportImportAnomaly.DeleteRow(vintPK);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Calls DeleteRows with no argument, so its scope is set by the data layer rather than by
        /// any key given here.
        /// </summary>
        public bool DeleteReportImportAnomalyRows()
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();

            try
            {
                success = clsDALReportImportAnomaly.DeleteRows();
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        #endregion

        #region "Inserts"

        /// <summary>
        /// Runs ValidateReportImportAnomaly first. A false result skips the insert, returns false
        /// and leaves rintPKRowJustInserted as passed; a passing row is inserted by the data layer,
        /// which fills rintPKRowJustInserted by ref.
        /// </summary>
        public bool InsertRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidate = new clsReportImportAnomalyValidate();

            try
            {
                // The message list is passed by ref, so the validator works on the caller's own
                // list.
                if (clsReportImportAnomalyValidate.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    success = clsDALReportImportAnomaly.InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Runs a validated insert on the caller's rcnn and rtrn. This method neither commits nor
        /// rolls back, so a true result only means the insert ran inside the caller's transaction.
        /// </summary>
        public bool InsertRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidate = new clsReportImportAnomalyValidate();

            try
            {
                if (clsReportImportAnomalyValidate.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted, rcnn and rtrn all go by ref to the data layer's
                    // insert, which runs only after validation has passed.
                    success = clsDALReportImportAnomaly.InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }
        #endregion

        #region "Updates"

        /// <summary>
        /// Writes the row only after ValidateReportImportAnomaly passes; otherwise false is
        /// returned without any database call.
        /// </summary>
        public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidate = new clsReportImportAnomalyValidate();

            try
            {
                if (clsReportImportAnomalyValidate.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    success = clsDALReportImportAnomaly.UpdateRow(vdrReportImportAnomaly);
                }
                else 
                {
                    success = false;
                }

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Runs a validated update within the caller's connection and transaction, which the caller
        /// remains responsible for ending.
        /// </summary>
        public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidate = new clsReportImportAnomalyValidate();

            try
            {
                if (clsReportImportAnomalyValidate.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    // The data layer's update receives the caller's connection and transaction by
                    // ref and runs only when validation passed.
                    success = clsDALReportImportAnomaly.UpdateRow(vdrReportImportAnomaly, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }
        #endregion

        #region "Save"

        /// <summary>
        /// Chooses update when the key is above zero and insert otherwise, so a new row must carry
        /// a key of zero or less. It goes through InsertRow or UpdateRow, so the row is validated and
        /// the reasons for a rejection are added to rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();

            try
            {
                // For example, a key of 15 updates row 15, while a key of 0 or -1 inserts and
                // receives the new key in rintPKRowJustInserted.
                if (vdrReportImportAnomaly.lngPKReportImportAnomaly > 0)
                {
                    //Record Does Exist, Run Update
                    success = UpdateRow(vdrReportImportAnomaly, ref rlsBLLMessage);
                }
                else
                {
                    //Record Does Not Exist, Run Insert
                    success = InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Makes the same choice as the other SaveRow, but both branches pass rcnn and rtrn on, so
        /// validation still runs and the write joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();

            try
            {
                if (vdrReportImportAnomaly.lngPKReportImportAnomaly > 0)
                {
                    //Record Does Exist, Run Update
                    success = UpdateRow(vdrReportImportAnomaly, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    //Record Does Not Exist, Run Insert
                    success = InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }
            return success;
        }
        #endregion

        #region "Foreign Keys"

        /// <summary>
        /// Fills rdtReportImportAnomaly with the rows SelectByFKUser returns for user key vintFK;
        /// no row count is checked here.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();

            try
            {
                success = clsDALReportImportAnomaly.SelectByFKUser(vintFK, ref rdtReportImportAnomaly);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        /// <summary>
        /// Removes, through DeleteByFKUser, the rows tied to user key vintFK; this deletes by
        /// foreign key, not by the row's own key.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool success = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();

            try
            {
                success = clsDALReportImportAnomaly.DeleteByFKUser(vintFK);
            }
            catch (SqlException xec)
            {
                success = false;
                throw xec;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            }

            return success;
        }

        #endregion
    }
}
