 using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;

namespace OBROTOR
{
    /// <summary>
    /// Business-layer wrapper over clsDALPayAbsence for tblPayAbsence. Each method builds its own
    /// data-layer object, so an instance holds no state between calls. An exception from the data
    /// layer is rethrown to the caller, not turned into a false return.
    /// </summary>
    public class clsPayAbsence
    {
        /// <summary>
        /// This will return a given database row for the row in tblPayAbsence with the given PK value 
        /// provided in the calling procedure. 
        /// </summary>
        /// <param name="vintPK">The primary key to be used in the select statement</param>
        /// <param name="rdtPayAbsence">A reference to the data row returned</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool GetPayAbsenceRow(int vintPK, ref dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {
            // Starts true, so the caller's result comes only from the data-layer call or, on
            // failure, from the thrown exception.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();

            try
            {
                // The data table is passed by ref, so the data layer fills the caller's table or
                // may replace it.
                blnSuccess = objclsDALPayAbsence.SelectRow(vintPK, ref rdtPayAbsence);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                // The flag set above is never returned on this path, because the throw leaves the
                // method first. Callers must handle both a false return and an exception.
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            // Returns what SelectRow reported. Whether a missing key gives false or just an empty
            // table is decided in the data layer.
            return blnSuccess;
        }

        /// <summary>
        /// This will return all the database rows for tblPayAbsence
        /// </summary>
        /// <param name="rdtPayAbsence">A reference to the data rows returned</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool GetPayAbsenceRows(ref dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();

            try
            {
                // Fills the caller's table with every row in tblPayAbsence, with no filter
                // applied.
                blnSuccess = objclsDALPayAbsence.SelectRows(ref rdtPayAbsence);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will delete the row from tblPayAbsence with the given PK value 
        /// provided in the calling procedure. 
        /// </summary>
        /// <param name="vintPK">The primary key to be used in the delete statement</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool DeletePayAbsenceRow(int vintPK)
        {
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();

            try
            {
                // Deletes by primary key alone, with no validation and no check for dependent rows
                // here.
                blnSuccess = objclsDALPayAbsence.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will delete all the rows from tblPayAbsence
        /// </summary>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool DeletePayAbsenceRows()
        {
            // Deletes every row in tblPayAbsence. Nothing here asks for confirmation or narrows
            // the scope.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();

            try
            {
                // Runs as a single data-layer call. Whether it is atomic depends on the data
                // layer.
                blnSuccess = objclsDALPayAbsence.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Insert the row
        /// </summary>
        /// <param name="vdrPayAbsence">A data row containing the values to insert</param>
        /// <param name="rintPKRowJustInserted">A reference to the PK of the record which was just inserted</param>
        public bool InsertRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Insert always validates first. An invalid row returns false with messages in
            // rlsBLLMessage and never reaches the database.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();
            clsPayAbsenceValidate objclsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                // Validation must run before the insert. If it were moved after, an invalid row
                // would already be stored before the messages came back.
                if (objclsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // On success the new key comes back through rintPKRowJustInserted. If
                    // validation fails, the value the caller passed in is left unchanged.
                    blnSuccess = objclsDALPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure gives false without an exception, while a database
                    // failure throws. Callers can tell the two apart this way.
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Insert the row
        /// </summary>
        /// <param name="vdrPayAbsence">A data row containing the values to insert</param>
        /// <param name="rintPKRowJustInserted">A reference to the PK of the record which was just inserted</param>
        /// <param name="rcnn">A connection object that is an open connection</param>
        /// <param name="rtrn">A transaction object which is closed or does not exist</param>
        public bool InsertRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This overload runs inside the caller's connection and transaction. The caller keeps
            // ownership and must commit or roll back; nothing here does either.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();
            clsPayAbsenceValidate objclsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                if (objclsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref, so the data layer may
                    // replace them and the caller should use the returned references afterwards.
                    blnSuccess = objclsDALPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A validation failure here does not roll back the caller's transaction.
                    // Earlier work in the same transaction stays pending until the caller decides.
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Update the row
        /// </summary>
        /// <param name="vdrPayAbsence">A data row containing the values to update</param>
        public bool UpdateRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Update uses the same validator as insert, so any rule added there applies to both
            // paths.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();
            clsPayAbsenceValidate objclsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                if (objclsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // Which row is updated is decided by the key held in vdrPayAbsence.
                    blnSuccess = objclsDALPayAbsence.UpdateRow(vdrPayAbsence);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Update the row
        /// </summary>
        /// <param name="vdrPayAbsence">A data row containing the values to update</param>
        /// <param name="rcnn">A connection object that is an open connection</param>
        /// <param name="rtrn">A transaction object which is closed or does not exist</param>
        public bool UpdateRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence
            , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This is the transactional form of UpdateRow. Ownership of rcnn and rtrn stays with
            // the caller, as in the transactional InsertRow.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();
            clsPayAbsenceValidate objclsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                if (objclsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // The update joins the caller's transaction, so it only becomes permanent when
                    // the caller commits.
                    blnSuccess = objclsDALPayAbsence.UpdateRow(vdrPayAbsence, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Save the row with pk=0 and Update the rows with pk >0
        /// </summary>
        /// <param name="vdrPayAbsence">A data row containing the values to insert or update</param>
        /// <param name="rintPKRowJustInserted">A reference to the PK of the record which was just inserted</param>
        public bool SaveRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow validates with clsPayAbsenceValidate first. An invalid row returns false
            // with messages in rlsBLLMessage and never reaches the database.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();
            clsPayAbsenceValidate objclsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                // A key of zero or any negative value counts as new and is inserted. For example,
                // 0 and -1 both insert, while 7 updates row 7.
                if (!objclsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    blnSuccess = false;
                }
                else if (vdrPayAbsence.lngPKPayAbsence > 0)
                {
                    blnSuccess = objclsDALPayAbsence.UpdateRow(vdrPayAbsence);
                }
                else
                {
                    // rintPKRowJustInserted is set only on this insert branch. After an update it
                    // keeps whatever value the caller passed in.
                    blnSuccess = objclsDALPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Save the row with pk=0 and Update the rows with pk >0
        /// </summary>
        /// <param name="vdrPayAbsence">A data row containing the values to insert or update</param>
        /// <param name="rintPKRowJustInserted">A reference to the PK of the record which was just inserted</param>
        /// <param name="rcnn">A connection object that is an open connection</param>
        /// <param name="rtrn">A transaction object which is closed or does not exist</param>
        public bool SaveRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // This is the transactional SaveRow. It has the same insert-or-update split on the
            // key, validates first, and the caller keeps ownership of rcnn and rtrn.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();
            clsPayAbsenceValidate objclsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                // The branch is chosen only by the sign of lngPKPayAbsence. The code does not
                // check whether the row actually exists.
                if (!objclsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    blnSuccess = false;
                }
                else if (vdrPayAbsence.lngPKPayAbsence > 0)
                {
                    blnSuccess = objclsDALPayAbsence.UpdateRow(vdrPayAbsence, ref rcnn, ref rtrn);
                }
                else
                {
                    // A new key is returned before the caller commits. If the transaction is
                    // rolled back, that key no longer refers to a row.
                    blnSuccess = objclsDALPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will return all the database rows for tblPayAbsence for a given foreign key
        /// </summary>
        /// <param name="vintFK">The foreign key to select rows for</param>
        /// <param name="rdtPayAbsence">A reference to the returned datatable</param>
        /// <returns>Returns a True/False that indicates success of the operation</returns>
        public bool GetRowsByFKPay(int vintFK, ref dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {
            // Loads the pay-absence rows linked to one pay record, selected by foreign key.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();

            try
            {
                // If no rows match, the result depends on the data layer. The caller should check
                // the table's row count as well as the returned flag.
                blnSuccess = objclsDALPayAbsence.SelectByFKPay(vintFK, ref rdtPayAbsence);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This will Delete the row for tblPayAbsence for a given foreign key
        /// </summary>
        /// <param name="vintFK">The foreign key to delete rows for</param>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            // Removes every pay-absence row for one pay record. This is not limited to one row,
            // despite the summary wording.
            bool blnSuccess = true;
            QUAVOLIX.clsDALPayAbsence objclsDALPayAbsence = new QUAVOLIX.clsDALPayAbsence();

            try
            {
                // Runs outside any caller transaction because this method has no connection
                // overload.
                blnSuccess = objclsDALPayAbsence.DeleteByFKPay(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
    }
}
