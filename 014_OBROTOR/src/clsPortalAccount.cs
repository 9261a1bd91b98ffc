/*
 * Business-layer access to portal account rows: each method builds its own clsDALPortalAccount,
 * passes its arguments on and returns the flag that the data-layer call reports. Inserts and
 * updates go through clsPortalAccountValidate first and touch the database only if it returns
 * true, leaving any messages in the caller's list. SaveRow sends a row to update or insert by its
 * key without validating. Rows can also be read or deleted in bulk by their contact or credential
 * foreign key. Overloads with a connection and transaction hand both to the data layer by
 * reference, and every exception is rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    public class clsPortalAccount
    {
        /// <summary>
        /// Reads the portal account keyed by vintPK into the caller's table. The key is not checked
        /// here, so zero or negative values go straight to SelectRow, and its flag comes back
        /// unchanged.
        /// </summary>
        public bool GetPortalAccountRow(int vintPK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {
                blnSuccess = objDALPortalAccount.SelectRow(vintPK, ref rdtPortalAccount);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // SQL failures are rethrown rather than turned into false, and the general catch
                // below does the same for any other exception. Every method in this class handles
                // errors this way, so callers must deal with both a false result and exceptions.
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
        /// Fills the caller's table with every portal account row through one SelectRows call.
        /// </summary>
        public bool GetPortalAccountRows(ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {
                blnSuccess = objDALPortalAccount.SelectRows(ref rdtPortalAccount);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Deletes a single portal account by key; this layer adds no validation or existence
        /// check, so the result is whatever DeleteRow reports.
        /// </summary>
        public bool DeletePortalAccountRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {
                blnSuccess = objDALPortalAccount.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Removes all portal accounts in one DeleteRows call, with no filter applied here.
        /// </summary>
        public bool DeletePortalAccountRows()
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {
                blnSuccess = objDALPortalAccount.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Insert gated by validation, on the data layer's own connection. If ValidatePortalAccount
        /// returns false, this method returns false, InsertRow is never called and
        /// rintPKRowJustInserted keeps the caller's value. If it returns true, the new key comes
        /// back through that variable and the flag is InsertRow's.
        /// </summary>
        public bool InsertRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();
            clsPortalAccountValidate clsvalidate = new clsPortalAccountValidate();

            try
            {
                //Validate the table before the insert and if valid do the insert.
                if (clsvalidate.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPortalAccount.InsertRow(vdrPortalAccount, ref rintPKRowJustInserted);
                }
                else
                {
                    // Any reasons the validator recorded stay in rlsBLLMessage for the caller to
                    // show.
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Transactional insert: once validation passes, the row is written through the caller's
        /// connection and transaction, both passed by reference. This method does not commit or
        /// roll back, and a rejected row leaves the transaction unused.
        /// </summary>
        public bool InsertRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn,
                              ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();
            clsPortalAccountValidate clsvalidate = new clsPortalAccountValidate();

            try
            {
                //Validate the table before the insert and if valid do the insert.
                if (clsvalidate.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPortalAccount.InsertRow(vdrPortalAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Validates, then updates the stored account matching the key inside vdrPortalAccount on
        /// the data layer's own connection; a rejected row returns false before UpdateRow is
        /// reached.
        /// </summary>
        public bool UpdateRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();
            clsPortalAccountValidate clsvalidate = new clsPortalAccountValidate();

            try
            {
                //Validate the table before the update and if valid do the update.
                if (clsvalidate.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPortalAccount.UpdateRow(vdrPortalAccount);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Update on the caller's connection and transaction, gated by the same validation, so the
        /// change joins whatever unit of work the caller has open.
        /// </summary>
        public bool UpdateRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn,
                              ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();
            clsPortalAccountValidate clsvalidate = new clsPortalAccountValidate();

            try
            {
                //Validate the table before the update and if valid do the update.
                if (clsvalidate.ValidatePortalAccount(vdrPortalAccount, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPortalAccount.UpdateRow(vdrPortalAccount, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Routes by lngPKPortalAccount without calling clsPortalAccountValidate, and rlsBLLMessage
        /// is accepted but neither read nor written. A key of 5 leads to UpdateRow for that row,
        /// while 0 leads to InsertRow, whose generated key is returned in rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {

                //the Row is already in the database and should be updated.
                if (vdrPortalAccount.lngPKPortalAccount > 0)
                {
                    // Any positive key is treated as an existing row; zero or a negative key goes
                    // to the insert branch.
                    blnSuccess = objDALPortalAccount.UpdateRow(vdrPortalAccount);
                }
                else
                {
                    //the Row is new (as PK = 0) and needs to be inserted.
                    blnSuccess = objDALPortalAccount.InsertRow(vdrPortalAccount, ref rintPKRowJustInserted);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Same routing as the overload above, with both branches sharing the caller's connection
        /// and transaction, so a save can be one step in a larger transaction. No validation runs
        /// here either.
        /// </summary>
        public bool SaveRow(dstPortalAccount.tblPortalAccountRow vdrPortalAccount, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {

                //the Row is already in the database and should be updated.
                if (vdrPortalAccount.lngPKPortalAccount > 0)
                {
                    blnSuccess = objDALPortalAccount.UpdateRow(vdrPortalAccount, ref rcnn, ref rtrn);
                }
                else
                {
                    //the Row is new (as PK = 0) and needs to be inserted.
                    blnSuccess = objDALPortalAccount.InsertRow(vdrPortalAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Loads the portal accounts whose contact foreign key equals vintFK into the caller's
        /// table; the filtering happens in SelectByFKAEContact and its flag is returned as is.
        /// </summary>
        public bool GetRowsByFKAEContact(Int32 vintFK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {
                blnSuccess = objDALPortalAccount.SelectByFKAEContact(vintFK, ref rdtPortalAccount);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Same as the contact lookup above, but selects by the credential foreign key through
        /// SelectByFKCredential.
        /// </summary>
        public bool GetRowsByFKCredential(Int32 vintFK, ref dstPortalAccount.tblPortalAccountDataTable rdtPortalAccount)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {
                blnSuccess = objDALPortalAccount.SelectByFKCredential(vintFK, ref rdtPortalAccount);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Deletes every portal account linked to contact vintFK in one call; only a success flag
        /// comes back, not how many rows were removed.
        /// </summary>
        public bool DeleteRowsByFKAEContact(Int32 vintFK)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {
                blnSuccess = objDALPortalAccount.DeleteByFKAEContact(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
        /// Credential counterpart of the delete above: removes the accounts whose credential
        /// foreign key equals vintFK via DeleteByFKCredential.
        /// </summary>
        public bool DeleteRowsByFKCredential(Int32 vintFK)
        {
            bool blnSuccess = true;
            clsDALPortalAccount objDALPortalAccount = new clsDALPortalAccount();

            try
            {
                blnSuccess = objDALPortalAccount.DeleteByFKCredential(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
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
