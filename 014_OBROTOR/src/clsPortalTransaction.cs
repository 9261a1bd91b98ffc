/*
 * Wraps a data-access class for portal transaction rows with validation and a few status
 * workflows. The data methods each create a fresh clsDALPortalTransaction, pass the call through
 * and return its boolean; inserts and updates first run clsPortalTransactionValidate and skip the
 * database when it fails. SaveRow picks insert or update from the primary key. The plain overloads
 * and the connection-plus-transaction overloads stay separate from SaveRow down to the data-access
 * call. The higher-level methods build or load a row, change fields and save it through a new
 * instance of this same class, and three of them read only the row returned by the max-row query.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using GalneRen.Portal;
using GalneRen.Portal.Enums;
using GalneRen.Generic;
using GalneRen.Generic.Enums;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields; each method builds its own data-access and validation objects, so calls do
    /// not depend on each other or on instance state.
    /// </summary>
    public class clsPortalTransaction
    {
        /// <summary>
        /// Fills the user key, the status and all text columns with zero or an empty string, so a
        /// fresh row has values in them before it is filled further; the primary key is left alone.
        /// Any exception is rethrown, so when the method returns at all it returns true.
        /// </summary>
        public bool SetRowDefaults(ref dstPortalTransaction.tblPortalTransactionRow rdrPortalTransaction)
        {
            bool blnReturn = true;
            try
            {
                rdrPortalTransaction.lngFKUser = 0;
                rdrPortalTransaction.strToken = "";
                rdrPortalTransaction.strURI = "";
                rdrPortalTransaction.strDataReceived = "";
                rdrPortalTransaction.strDataSent = "";
                rdrPortalTransaction.strRefreshToken = "";
                rdrPortalTransaction.lngenmPortalSubmissionStatus = 0;
            }

            catch (SqlException excSQL)
            {
                // The exception is rethrown after the flag is set, so a database error reaches the
                // caller as an exception, not as a false result; every catch block in this class
                // ends in a rethrow.
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads the row with the given key into the caller's table, which is passed by ref so the
        /// caller reads the filled result from it. UpdateTransactionSubmissionStatus ignores this
        /// result and checks the row count instead.
        /// </summary>
        public bool GetPortalTransactionRow(int vintPK, ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();

            try
            {
                blnReturn = objDALPortalTransaction.SelectRow(vintPK, ref rdtPortalTransaction);

            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills the caller's table with the rows SelectRows returns and passes its result back
        /// unchanged.
        /// </summary>
        public bool GetPortalTransactionRows(ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();

            try
            {
                blnReturn = objDALPortalTransaction.SelectRows(ref rdtPortalTransaction);

            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes by key with no validation step and no message list, so the boolean from
        /// DeleteRow is the only feedback.
        /// </summary>
        public bool DeletePortalTransactionRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();

            try
            {
                blnReturn = objDALPortalTransaction.DeleteRow(vintPK);
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Passes straight to DeleteRows with no filter argument and no validation.
        /// </summary>
        public bool DeletePortalTransactionRows()
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();

            try
            {
                blnReturn = objDALPortalTransaction.DeleteRows();
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validation runs first and fills rlsMessage; only when it passes is the row inserted, and
        /// the new key comes back through rintPKRowJustInserted. On failed validation the key is
        /// left as the caller passed it and false is returned.
        /// </summary>
        public bool InsertRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate objValidate = new clsPortalTransactionValidate();

            try
            {
                // Example: if validation adds an error and returns false, the data-access layer is
                // never called and the method returns false with the messages in rlsMessage.
                if (objValidate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALPortalTransaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same as the other InsertRow, but the caller's connection and transaction go to the
        /// data-access call; this method neither commits nor rolls back, so the caller decides
        /// whether the insert is kept.
        /// </summary>
        public bool InsertRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate objValidate = new clsPortalTransactionValidate();

            try
            {
                if (objValidate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALPortalTransaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates, then writes the row's current values through the data-access layer; the row
        /// must already carry the key of the record to change, and SaveRow only routes here when
        /// lngPKPortalTransaction is above zero.
        /// </summary>
        public bool UpdateRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate objValidate = new clsPortalTransactionValidate();

            try
            {
                if (objValidate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALPortalTransaction.UpdateRow(vdrPortalTransaction);
                }
                else
                {
                    blnReturn = false;
                }
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow; validation messages still go to rlsMessage, and a
        /// failed validation skips the data-access call without using the connection or
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate objValidate = new clsPortalTransactionValidate();

            try
            {
                if (objValidate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALPortalTransaction.UpdateRow(vdrPortalTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Chooses update or insert from the row's key. A key of 42 goes to UpdateRow and
        /// rintPKRowJustInserted is left untouched, while a key of 0 or any negative value goes to
        /// InsertRow and receives the new key.
        /// </summary>
        public bool SaveRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                if (vdrPortalTransaction.lngPKPortalTransaction > 0)
                {
                    blnReturn = UpdateRow(vdrPortalTransaction, ref rlsBLLMessage);
                }

                else
                {
                    blnReturn = InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same choice as the plain SaveRow, but both branches call the overloads that take the
        /// connection and transaction, so an insert and later updates can share one transaction.
        /// </summary>
        public bool SaveRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            try
            {
                if (vdrPortalTransaction.lngPKPortalTransaction > 0)
                {
                    blnReturn = UpdateRow(vdrPortalTransaction, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }

                else
                {
                    blnReturn = InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills the caller's table with the rows SelectByFKUser returns for the given user key.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();

            try
            {
                blnReturn = objDALPortalTransaction.SelectByFKUser(vintFK, ref rdtPortalTransaction);
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Removes rows by user key in one data-access call; nothing is validated first.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();

            try
            {
                blnReturn = objDALPortalTransaction.DeleteByFKUser(vintFK);
            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// The three "latest" methods below rely on this: whenever it returns true, they take
        /// Rows[0] of the table it fills as the most recent transaction.
        /// </summary>
        public bool GetPortalTransactionMaxRow(ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();

            try
            {
                blnReturn = objDALPortalTransaction.SelectMaxRow(ref rdtPortalTransaction);

            }

            catch (SqlException excSQL)
            {
                blnReturn = false;
                throw excSQL;
            }

            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Rejects a user key of zero before touching the database, with a Critical message in
        /// rlsMessage and a false result. Otherwise it builds a row with every column from the
        /// arguments, storing the status enum as its int value, and inserts it through a new
        /// instance of this class, so validation still runs. The new key comes back in
        /// intPKRowjustAdded.
        /// </summary>
        public bool CreateNewTransactionInTalmevik(string strSessionToken, string strURI, string strDataReceived, string strDataSent,
                                          int lngFKUser, string strRefeshToken, PortalSubmissionStatus lngenmPortalSubmissionStatus,
                                          ref int intPKRowjustAdded, ref List<clsBLLMessage> rlsMessage)
        {
            clsPortalTransaction objBllPortalTransaction = new clsPortalTransaction();
            dstPortalTransaction.tblPortalTransactionDataTable dtbPortalTransaction = new dstPortalTransaction.tblPortalTransactionDataTable();
            dstPortalTransaction.tblPortalTransactionRow rdrPortalTransaction;
            List<clsBLLMessage> lstBllMessage = new List<clsBLLMessage>();
            clsBLLMessage objBLLMessages = new clsBLLMessage();
            bool blnRecordSaved;


            try
            {
                // Only zero is refused here; a negative user key passes on to validation.
                if (lngFKUser == 0)
                {
                    rlsMessage.Add(new clsBLLMessage("lngFKUser is not set.", clsEnum.enmMessageType.Critical));
                    blnRecordSaved = false;
                }
                else
                {
                    // NewRow gives a row shaped by the table's schema but not added to the table;
                    // the insert receives it as it is.
                    rdrPortalTransaction = (dstPortalTransaction.tblPortalTransactionRow)dtbPortalTransaction.NewRow();
                    rdrPortalTransaction.lngFKUser = lngFKUser;
                    rdrPortalTransaction.strToken = strSessionToken;
                    rdrPortalTransaction.strURI = strURI;
                    rdrPortalTransaction.strDataReceived = strDataReceived;
                    rdrPortalTransaction.strDataSent = strDataSent;
                    rdrPortalTransaction.strRefreshToken = strRefeshToken;
                    // Messages produced by validation during the insert go into the local
                    // lstBllMessage, so rlsMessage only ever receives the zero-user message from
                    // this method.
                    rdrPortalTransaction.lngenmPortalSubmissionStatus = (int)lngenmPortalSubmissionStatus;

                    //Insert the record
                    blnRecordSaved = objBllPortalTransaction.InsertRow(rdrPortalTransaction, ref intPKRowjustAdded, ref lstBllMessage);
                }
            }

            catch (Exception exc)
            {
                // Rethrows any failure from building or inserting the row; no message is added in
                // that case.
                throw exc;
            }

            return blnRecordSaved;
        }

        /// <summary>
        /// Loads the row by key, checks it with ValidatePortalTransactionTable against the given
        /// user key, then overwrites every column, including the user key, with the arguments and
        /// saves through UpdateRow, which validates the row again. A table that fails the check
        /// leaves the database unchanged and returns false.
        /// </summary>
        public bool UpdateTransactionInTalmevik(string strSessionToken, string strURI, string strDataReceived, string strDataSent,
                                      int lngFKUser, string strRefeshToken, PortalSubmissionStatus lngenmPortalSubmissionStatus,
                                      int lngPKPortalTransaction, ref List<clsBLLMessage> rlsMessage)
        {
            clsPortalTransaction objBllPortalTransaction = new clsPortalTransaction();
            dstPortalTransaction.tblPortalTransactionDataTable dtbPortalTransaction = new dstPortalTransaction.tblPortalTransactionDataTable();
            dstPortalTransaction.tblPortalTransactionRow rdrPortalTransaction;
            List<clsBLLMessage> lstBllMessage = new List<clsBLLMessage>();
            clsBLLMessage objBLLMessages = new clsBLLMessage();
            clsPortalTransactionValidate objValidate = new clsPortalTransactionValidate();

            // Starts as false, so a table that fails validation returns false without
            // updating.
            bool blnRecordSaved = false;
            try
            {
                // The boolean from the load is not used; the table validation that follows decides
                // whether Rows[0] is read.
                objBllPortalTransaction.GetPortalTransactionRow(lngPKPortalTransaction, ref dtbPortalTransaction);

                if (objValidate.ValidatePortalTransactionTable(dtbPortalTransaction, lngFKUser, ref lstBllMessage))
                {
                    // Only the first row is changed; the load above is by primary key.
                    rdrPortalTransaction = (dstPortalTransaction.tblPortalTransactionRow)dtbPortalTransaction.Rows[0];
                    rdrPortalTransaction.lngFKUser = lngFKUser;
                    rdrPortalTransaction.strToken = strSessionToken;
                    rdrPortalTransaction.strURI = strURI;
                    rdrPortalTransaction.strDataReceived = strDataReceived;
                    rdrPortalTransaction.strDataSent = strDataSent;
                    rdrPortalTransaction.strRefreshToken = strRefeshToken;
                    rdrPortalTransaction.lngenmPortalSubmissionStatus = (int)lngenmPortalSubmissionStatus;
                    // As in the create method, messages from both validation steps go to the local
                    // lstBllMessage, not to rlsMessage.
                    blnRecordSaved = objBllPortalTransaction.UpdateRow(rdrPortalTransaction, ref lstBllMessage);
                }

            }

            catch (Exception exc)
            {
                throw exc;
            }

            return blnRecordSaved;
        }

        /// <summary>
        /// Changes only the status column of an existing row, keeps every other column as loaded,
        /// then saves through UpdateRow so the full row is validated again. Example: passing Failed
        /// for key 7 reads row 7, sets its status to the int value of Failed, and returns
        /// UpdateRow's result.
        /// </summary>
        public bool UpdateTransactionSubmissionStatus(PortalSubmissionStatus lngenmPortalSubmissionStatus,
                                               int lngPKPortalTransaction, ref List<clsBLLMessage> rlsMessage)
        {
            clsPortalTransaction objBllPortalTransaction = new clsPortalTransaction();
            dstPortalTransaction.tblPortalTransactionDataTable dtbPortalTransaction = new dstPortalTransaction.tblPortalTransactionDataTable();
            dstPortalTransaction.tblPortalTransactionRow rdrPortalTransaction;
            List<clsBLLMessage> lstBllMessage = new List<clsBLLMessage>();
            clsBLLMessage objBLLMessages = new clsBLLMessage();

            bool blnRecordSaved = true;
            try
            {
                // The load result is ignored; the row count below decides the path.
                objBllPortalTransaction.GetPortalTransactionRow(lngPKPortalTransaction, ref dtbPortalTransaction);
               
                // An empty table means the key does not exist. In that case a Critical message is
                // added and the method returns false.
                if (dtbPortalTransaction.Rows.Count > 0)
                {
                    rdrPortalTransaction = (dstPortalTransaction.tblPortalTransactionRow)dtbPortalTransaction.Rows[0];
                    // rlsMessage gets only the "not found" message; validation messages from the
                    // update go to lstBllMessage.
                    rdrPortalTransaction.lngenmPortalSubmissionStatus = (int)lngenmPortalSubmissionStatus;
                    blnRecordSaved = objBllPortalTransaction.UpdateRow(rdrPortalTransaction, ref lstBllMessage);
                }
                else
                {
                    rlsMessage.Add(new clsBLLMessage("No Portal Transaction record found.", clsEnum.enmMessageType.Critical)); 
                    blnRecordSaved = false;
                }
          
            }

            catch (Exception exc)
            {
                throw exc;
            }

            return blnRecordSaved;
        }

        /// <summary>
        /// Returns false without touching rstrSessionToken when the max-row query reports failure;
        /// otherwise it copies the token from the first row of the result and returns true.
        /// </summary>
        public bool ReturnLatestTransactionSessionTokenInTalmevik(ref string rstrSessionToken)
        {
            bool blnSucessQueryMaxRow = true;
            clsPortalTransaction objBLLPortalTransaction = new clsPortalTransaction();
            dstPortalTransaction.tblPortalTransactionDataTable dtbLastestPortalTransaction = new dstPortalTransaction.tblPortalTransactionDataTable();

            try
            {
                //Call the BLL Class to get DataTable of the last session token inserted in the transaction session table
                if (objBLLPortalTransaction.GetPortalTransactionMaxRow(ref dtbLastestPortalTransaction) == false)
                {
                    blnSucessQueryMaxRow = false;
                }
                else
                {
                    //Get the Session Token
                    dstPortalTransaction.tblPortalTransactionRow rdrPortalTransaction = (dstPortalTransaction.tblPortalTransactionRow)dtbLastestPortalTransaction.Rows[0];

                    // Only the token column is returned; the refresh token stored in the same row
                    // is not read.
                    rstrSessionToken = rdrPortalTransaction.strToken;
                    blnSucessQueryMaxRow = true;

                }

            }

            catch (Exception exc)
            {
                throw exc;
            }

            return blnSucessQueryMaxRow;
        }

        /// <summary>
        /// True only when the max-row query succeeds and that row's status equals Pending; a failed
        /// query or any other status gives false, with no message either way.
        /// </summary>
        public bool IsLatestPortalTransactionPending()
        {
            bool blnIsLatestPortalTransactionPending= false;
            clsPortalTransaction objBLLPortalTransaction = new clsPortalTransaction();
            dstPortalTransaction.tblPortalTransactionDataTable dtbLastestPortalTransaction = new dstPortalTransaction.tblPortalTransactionDataTable();

            try
            {
                //Call the BLL Class to get DataTable of the last session token inserted in the transaction session table
                if (objBLLPortalTransaction.GetPortalTransactionMaxRow(ref dtbLastestPortalTransaction))
                {
                    dstPortalTransaction.tblPortalTransactionRow rdrPortalTransaction = (dstPortalTransaction.tblPortalTransactionRow)dtbLastestPortalTransaction.Rows[0];
                    // The stored int is compared with the enum's int value, the same conversion
                    // used when statuses are written in the methods above.
                    if (rdrPortalTransaction.lngenmPortalSubmissionStatus == (int)PortalSubmissionStatus.Pending)
                    {
                        blnIsLatestPortalTransactionPending = true;
                    }

                }

            }

            catch (Exception exc)
            {
                throw exc;
            }

            return blnIsLatestPortalTransactionPending;
        }

        /// <summary>
        /// Moves the latest transaction from Pending to Failed. A failed max-row query adds a
        /// Warning to rlsMessage and returns false; a latest row in any other status returns false
        /// with no message; a Pending row is updated and UpdateRow's result is returned.
        /// </summary>
        public bool SetLatestPortalTransactionToFailedIfPending(ref List<clsMessage> rlsMessage)
        {
            bool blnReturn = false;
            clsPortalTransaction objBLLPortalTransaction = new clsPortalTransaction();
            dstPortalTransaction.tblPortalTransactionDataTable dtbLastestPortalTransaction = new dstPortalTransaction.tblPortalTransactionDataTable();
            dstPortalTransaction.tblPortalTransactionRow rdrPortalTransaction;
            List<clsBLLMessage> lstMessageBLL = new List<clsBLLMessage>();
            clsBLLMessage objClsBLLMessage = new clsBLLMessage();

            try
            {
                //Call the BLL Class to get DataTable of the last session token inserted in the transaction session table
                if (objBLLPortalTransaction.GetPortalTransactionMaxRow(ref dtbLastestPortalTransaction))
                {
                    rdrPortalTransaction = (dstPortalTransaction.tblPortalTransactionRow)dtbLastestPortalTransaction.Rows[0];
                    if (rdrPortalTransaction.lngenmPortalSubmissionStatus == (int)PortalSubmissionStatus.Pending)
                    {
                        rdrPortalTransaction.lngenmPortalSubmissionStatus = (int)PortalSubmissionStatus.Failed;
                        blnReturn = objBLLPortalTransaction.UpdateRow(rdrPortalTransaction, ref lstMessageBLL);
                        // The caller's list holds clsMessage, not clsBLLMessage, so the update's
                        // messages are converted into it; this happens only on the Pending path.
                        objClsBLLMessage.ConvertBLLMessageToSharedMessage(ref rlsMessage, lstMessageBLL);
                    }            
                }
                else
                {
                    // This Warning is the only output of the no-row path; the return value stays
                    // false.
                    rlsMessage.Add(new clsMessage("Clear Portal Lock", "","No Portal Record to unlock.", MessageType.Warning)); 
                }
            }

            catch (Exception exc)
            {
                throw exc;
            }

            // A false result covers three cases: no latest row, a latest row that is not Pending,
            // and a failed update; only the first adds its own message.
            return blnReturn;
        }
    }
}
