/*
 * Business-layer operations on account rows: each method builds a fresh clsDALAccount and hands
 * the query or write to it, adding validation, a computed account-type text column or multi-table
 * saves on top. The class holds no fields, so calls share no state and can come in any order. The
 * joined save methods open their own SQL connection and transaction. They then pass both by ref
 * through the credential, account and link-table SaveRow overloads, so those writes commit or roll
 * back together. Errors reach the caller as rethrown exceptions; a false return means the data
 * layer or validation declined.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Linq;
using DORVAVO;
using GalneRen.Generic.Enums;
using GalneRen.Payroll.Enums;
using GalneRen.Payroll.EnumConversion;


namespace BRASAVEL
{
    /// <summary>
    /// Every public method returns a bool success flag and passes results back through ref
    /// parameters, so callers create and own the DataTables and message lists they pass in.
    /// </summary>
    public class clsAccount
    {
        /// <summary>
        /// Fills rdtAccount with the row keyed by vintPK; the bool is whatever SelectRow reports,
        /// so callers should check it before reading rdtAccount.
        /// </summary>
        public bool GetAccountRow(int vintPK, ref DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable rdtAccount)
        {
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                rvalue = dalAccount.SelectRow(vintPK, ref rdtAccount);
            }
            catch (SqlException ex)
            {
                rvalue = false;
                // Setting rvalue before the rethrow does not reach the caller: the exception
                // leaves the method, so the return below runs only when SelectRow returned
                // normally.
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        /// <summary>
        /// Loads every account row into the caller's table through SelectRows; no filter is applied
        /// at this layer.
        /// </summary>
        public bool GetAccountRows(ref DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable rdtAccount)
        {
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                rvalue = dalAccount.SelectRows(ref rdtAccount);
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        /// <summary>
        /// Deletes the account keyed by vintPK through the DAL; no other table is written by this
        /// method itself.
        /// </summary>
        public bool DeleteAccountRow(int vintPK)
        {
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                rvalue = dalAccount.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        /// <summary>
        /// DeleteRows is called with no key or filter argument, so which rows it removes is decided
        /// entirely inside the data layer.
        /// </summary>
        public bool DeleteAccountRows()
        {
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                rvalue = dalAccount.DeleteRows();
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        // Code that will insert a new row into tblAccount
        public bool InsertRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // rvalue starts true but the try always overwrites it: with the DAL result when
            // validation passes, or with false when it fails.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            clsAccountValidate accountValidate = new clsAccountValidate();
            try
            {
                // Validation runs first and fills rlsBLLMessage with any problems; the DAL is
                // reached only when ValidateAccount returns true, so a false from the else branch
                // means no database call was made.
                if (accountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    // On success the DAL writes the new key into rintPKRowJustInserted, which a
                    // caller can use as a foreign key in following writes.
                    rvalue = dalAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted);
                }
                else
                {
                    rvalue = false;
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        /// <summary>
        /// Same as the InsertRow above, but the insert runs on the caller's open connection and
        /// transaction; this method neither commits nor rolls back, so the caller decides the
        /// outcome of the whole unit of work.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            clsAccountValidate accountValidate = new clsAccountValidate();
            try
            {
                if (accountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    rvalue = dalAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    rvalue = false;
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        // Code that will update a selected row in the tblAccount
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Updates the row identified by the key inside vdrAccount after the same
            // ValidateAccount check as InsertRow; a row that fails validation is never sent to the
            // data layer.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            clsAccountValidate accountValidate = new clsAccountValidate();
            try
            {
                if (accountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    rvalue = dalAccount.UpdateRow(vdrAccount);
                }
                else
                {
                    rvalue = false;
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        public bool UpdateRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of UpdateRow: rcnn and rtrn go by ref to the DAL, and commit or
            // rollback stays with the caller.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            clsAccountValidate accountValidate = new clsAccountValidate();
            try
            {
                if (accountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    rvalue = dalAccount.UpdateRow(vdrAccount, ref rcnn, ref rtrn);
                }
                else
                {
                    rvalue = false;
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        // Code that will try to update first and then try to insert into the tblAccount
        public bool SaveRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Unlike InsertRow and UpdateRow, this path calls no ValidateAccount and goes straight
            // to the DAL, so nothing is added to rlsBLLMessage here.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                // A positive key means the row already exists. For example, lngPKAccount 12
                // updates row 12 and leaves rintPKRowJustInserted as it came in, while 0 or any
                // negative value inserts and returns the new key in rintPKRowJustInserted.
                if (vdrAccount.lngPKAccount > 0)
                {
                    rvalue = dalAccount.UpdateRow(vdrAccount);
                }
                else
                {
                    rvalue = dalAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        public bool SaveRow(DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional SaveRow used by the joined save methods below; the same key test picks
            // update or insert, and both run on the caller's connection and transaction.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                // The joined saves apply the same test to lngPKAccount (<= 0 means new) before
                // calling here, so both places agree on whether the row is new.
                if (vdrAccount.lngPKAccount > 0)
                {
                    rvalue = dalAccount.UpdateRow(vdrAccount, ref rcnn, ref rtrn);
                }
                else
                {
                    rvalue = dalAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        public bool GetRowsByFKCredential(int vintFK, ref DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable rdtAccount)
        {
            // Fills rdtAccount with the account rows linked to credential vintFK via
            // SelectByFKCredential.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                rvalue = dalAccount.SelectByFKCredential(vintFK, ref rdtAccount);
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        #region Login Credentials

        public bool GetRowsByAccountTypeForCompany(int vlngPKCompany, AccountType vintenmAccountType, ref DORVAVO.Datasets.Extended.dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable rdtAccountLoginByAccountTypeForCompany)
        {
            // Looks up login rows of one account type for a company; the enum goes to the DAL as
            // is, and the result uses the extended dataset type rather than tblAccount.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                rvalue = dalAccount.SelectByAccountTypeForCompany(vlngPKCompany, vintenmAccountType, ref rdtAccountLoginByAccountTypeForCompany);
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        public static bool GetLoginForPortal(ref string rstrUsername, ref string rstrPassword, ref List<clsBLLMessage> rlsMessage)
        {
            // Static, so it needs no instance; when SelectForPortal succeeds, the username and
            // password of the first returned row are copied into the ref strings.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            DORVAVO.Datasets.Extended.dstxAccountLoginForPortal.spxSelectAccountLoginForPortalDataTable dtAccountLoginForPortal = new DORVAVO.Datasets.Extended.dstxAccountLoginForPortal.spxSelectAccountLoginForPortalDataTable();
            try
            {
                if (dalAccount.SelectForPortal(ref dtAccountLoginForPortal))
                {
                    // Only row 0 is read: if SelectForPortal returns true with an empty table,
                    // this indexer throws and the exception is rethrown below.
                    rstrUsername = dtAccountLoginForPortal[0].strUsername;
                    rstrPassword = dtAccountLoginForPortal[0].strPassword;
                }
                else
                {
                    // A missing portal login is reported as a Critical message rather than an
                    // exception, and the ref strings keep whatever the caller passed in.
                    rlsMessage.Add(new clsBLLMessage("Authentication Error", "Authenticate", "Portal credentials not found. Please ensure that they have been provided.", clsEnum.enmMessageType.Critical));
                    rvalue = false;
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        public static bool GetCredentialsForPortal(ref DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable dtCredential)
        {
            // Static read of the portal credential rows into dtCredential; SavePortalLogin uses
            // its bool to choose between updating and creating the portal login.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                rvalue = dalAccount.SelectCredentialForPortal(ref dtCredential);
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        public bool SavePortalLogin(string vstrUsername, string vstrPassword, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts false, unlike the other methods, so a path that sets nothing reports failure;
            // the fully successful insert path returns true directly instead.
            bool rvalue = false;
            clsCredential blCredential = new clsCredential();
            DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable dtCredential = new DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable();
            // Fresh rows are prepared up front; in the update branch drCredential is replaced by
            // the existing row, so this new row is used only for an insert.
            DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow drCredential = (DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow)dtCredential.NewRow();
            clsAccount blAccount = new clsAccount();
            DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable dtAccount = new DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable();
            DORVAVO.Datasets.Standard.dstAccount.tblAccountRow drAccount = (DORVAVO.Datasets.Standard.dstAccount.tblAccountRow)dtAccount.NewRow();
            clsAccountDB blAccountDb = new clsAccountDB();
            DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBDataTable dtAccountDb = new DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBDataTable();
            DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow drAccountDb = (DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow)dtAccountDb.NewRow();

            // Keys returned by each SaveRow: intPk from the credential, intAccountPk from the
            // account, intDbPk from the AccountDB row.
            int intPk = 0;
            int intAccountPk = 0;
            int intDbPk = 0;

            try
            {
                // An existing credential is overwritten in place; otherwise a credential, a Portal
                // account and an AccountDB link are inserted in that order, each passing its new
                // key to the next. A true result here is taken to mean at least one row, since row
                // 0 is read next.
                if (GetCredentialsForPortal(ref dtCredential))
                {
                    #region Update Portal Credential
                    //Update Portal Credentials
                    drCredential = dtCredential[0];
                    // Only the first credential row is changed; any further rows returned are left
                    // as they are.
                    drCredential.strUsername = vstrUsername;
                    drCredential.strPassword = vstrPassword;

                    // This one save decides the result on the update path; no account or AccountDB
                    // row is written when a credential already exists.
                    rvalue = blCredential.SaveRow(drCredential, ref intPk, ref rlsBLLMessage);
                    #endregion
                }
                else
                {
                    #region Insert Portal Credentials
                    drCredential.strUsername = vstrUsername;
                    drCredential.strPassword = vstrPassword;

                    // Each insert is attempted only if the one before succeeded; these are the
                    // non-transactional SaveRow overloads, with no connection or transaction
                    // shared between the calls.
                    if (blCredential.SaveRow(drCredential, ref intPk, ref rlsBLLMessage))
                    {
                        // Insert Account
                        drAccount.lngFKCredential = intPk;
                        // The new account points at the credential just inserted through intPk and
                        // is marked with AccountType.Portal, stored as its int value.
                        drAccount.lngenmAccountType = (int)AccountType.Portal;

                        // blAccount.SaveRow takes its insert branch only when
                        // drAccount.lngPKAccount is 0 or below, so the new row must carry such a
                        // key to be inserted.
                        if (blAccount.SaveRow(drAccount, ref intAccountPk, ref rlsBLLMessage))
                        {
                            // The AccountDB row is linked to the account key returned by the
                            // previous save.
                            drAccountDb.lngFKAccount = intAccountPk;
                            if (blAccountDb.SaveRow(drAccountDb, ref intDbPk, ref rlsBLLMessage))
                            {
                                // Nothing to do here - all successful                                
                                return true;
                            }
                            else
                            {
                                rvalue = false;
                                // Each failure adds one Critical message naming the failed step;
                                // messages added by the inner SaveRow calls come before it in the
                                // list.
                                rlsBLLMessage.Add(new clsBLLMessage("Unable to insert credential db", clsEnum.enmMessageType.Critical));
                            }
                        }
                        else
                        {
                            rvalue = false;
                            rlsBLLMessage.Add(new clsBLLMessage("Unable to insert account", clsEnum.enmMessageType.Critical));
                        }
                    }
                    else
                    {
                        rvalue = false;
                        rlsBLLMessage.Add(new clsBLLMessage("Unable to insert credential", clsEnum.enmMessageType.Critical));
                    }
                    #endregion
                }
            }
            catch (Exception ex)
            {
                // Any exception from the steps above leaves through here, so a caller sees either
                // a bool result or an exception, never both.
                throw ex;
            }


            return rvalue;
        }


        #endregion

        #region Joined Methods

        public bool GetRowsByCompany(int vlngFKCompany, ref DORVAVO.Datasets.Extended.dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable rdtAccountsByCompany)
        {
            // Loads a company's accounts, then adds a strAccountType text column holding the
            // readable name of each row's lngenmAccountType.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            clsEnumConversion enumConversion = new clsEnumConversion();
            string strAccountType = String.Empty;
            try
            {
                rvalue = dalAccount.SelectAccountsByCompany(vlngFKCompany, ref rdtAccountsByCompany);

                // The column is added after the fill, so the DAL never sees it. The same table
                // instance cannot pass through here twice, because DataColumnCollection.Add throws
                // DuplicateNameException for a repeated column name.
                DataColumn col = new DataColumn("strAccountType", typeof(string));
                rdtAccountsByCompany.Columns.Add(col);
                // Runs even when the DAL returned false; with no rows the loop does nothing and
                // the empty column remains.
                foreach (DataRow drAccount in rdtAccountsByCompany.Rows)
                {
                    // The stored value is cast straight to AccountType, so a DBNull in
                    // lngenmAccountType throws InvalidCastException; the text comes back through
                    // strAccountType, one variable reused for every row.
                    enumConversion.GetAccountTypeFromEnum((AccountType)drAccount["lngenmAccountType"], ref strAccountType);
                    drAccount["strAccountType"] = strAccountType;
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        public bool GetRowsByBureau(int vlngFKBureau, ref DORVAVO.Datasets.Extended.dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable rdtAccountsByBureau)
        {
            // Bureau counterpart of GetRowsByCompany: same fill, column addition and per-row
            // conversion, keyed by vlngFKBureau.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            clsEnumConversion enumConversion = new clsEnumConversion();
            string strAccountType = String.Empty;
            try
            {
                rvalue = dalAccount.SelectAccountsByBureau(vlngFKBureau, ref rdtAccountsByBureau);

                // As in the company version, adding the column to a table that already has
                // strAccountType throws DuplicateNameException.
                DataColumn col = new DataColumn("strAccountType", typeof(string));
                rdtAccountsByBureau.Columns.Add(col);
                foreach (DataRow drAccount in rdtAccountsByBureau.Rows)
                {
                    enumConversion.GetAccountTypeFromEnum((AccountType)drAccount["lngenmAccountType"], ref strAccountType);
                    drAccount["strAccountType"] = strAccountType;
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        public bool GetRowsByDB(ref DORVAVO.Datasets.Extended.dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable rdtAccountsByDB)
        {
            // Loads the DB-level accounts, which take no owner key, then adds and fills
            // strAccountType as the other joined reads do.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            clsEnumConversion enumConversion = new clsEnumConversion();
            string strAccountType = String.Empty;
            try
            {
                rvalue = dalAccount.SelectAccountsByDB(ref rdtAccountsByDB);

                DataColumn col = new DataColumn("strAccountType", typeof(string));
                rdtAccountsByDB.Columns.Add(col);
                // Each row's text is written in place into the caller's table, so the caller sees
                // the extra column after return.
                foreach (DataRow drAccount in rdtAccountsByDB.Rows)
                {
                    enumConversion.GetAccountTypeFromEnum((AccountType)drAccount["lngenmAccountType"], ref strAccountType);
                    drAccount["strAccountType"] = strAccountType;
                }
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                rvalue = false;
                throw ex;
            }

            return rvalue;
        }

        // Save Account from joined tables
        public bool SaveCompanyAccount(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Saves a credential, its account and, for a new account, the link to company
            // vintPKCompany, all on one connection and transaction so that either every write is
            // committed or none is.
            bool rvalue = true;
            SqlTransaction trn = null;
            // Create our necessary objects
            clsConnection blConnection = new clsConnection();
            clsCredential blCredential = new clsCredential();
            clsAccount blAccount = new clsAccount();
            clsAccountCompany blAccountCompany = new clsAccountCompany();
            DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable dtCredential = new DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable();
            DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable dtAccount = new DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable();
            DORVAVO.Datasets.Standard.dstAccountCompany.tblAccountCompanyDataTable dtAccountCompany = new DORVAVO.Datasets.Standard.dstAccountCompany.tblAccountCompanyDataTable();
            DORVAVO.Datasets.Standard.dstAccountCompany.tblAccountCompanyRow drAccountCompany;
            int intPkCredential = 0;
            int intPkAccount = 0;
            int intPkAccountCompany = 0;
            string strConString = "";
            System.Data.SqlClient.SqlConnection cnn = null;
            System.Data.SqlClient.SqlCommand cmd = null;

            try
            {
                // Begin transaction
                blConnection.GetConnectionString(ref strConString);
                // The connection is created here and disposed in finally; it goes by ref to each
                // SaveRow together with trn, so all writes run inside the same transaction.
                cnn = new System.Data.SqlClient.SqlConnection(strConString);
                cmd = cnn.CreateCommand();
                // Now open the connection
                cnn.Open();
                // Now start the SQL transaction
                trn = cnn.BeginTransaction();
                cmd.Transaction = trn;

                bool blnNewAccount = false;

                // Newness is decided from the account key as passed in, before any save runs; 0 or
                // negative means new, matching the insert test in SaveRow.
                if (vdrAccount.lngPKAccount <= 0)
                {
                    blnNewAccount = true;
                }

                // The credential is written first because a new account needs its key; if this
                // save fails, the method returns false without reaching Commit, so nothing in trn
                // is committed.
                if (blCredential.SaveRow(vdrCredential, ref intPkCredential, ref rlsBLLMessage, ref cnn, ref trn))
                {
                    if (blnNewAccount)
                    {
                        // Only a new account takes the new credential key; an existing account
                        // keeps its current lngFKCredential even though its credential row was
                        // saved.
                        vdrAccount.lngFKCredential = intPkCredential;
                    }
                    // Example: lngPKAccount 0 with a credential inserted as key 57 sets
                    // lngFKCredential to 57. The account insert then returns key 102, and the link
                    // row below gets lngFKCompany = vintPKCompany and lngFKAccount = 102.
                    if (blAccount.SaveRow(vdrAccount, ref intPkAccount, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        if (blnNewAccount)
                        {
                            // Insert Account Company
                            drAccountCompany = (DORVAVO.Datasets.Standard.dstAccountCompany.tblAccountCompanyRow)dtAccountCompany.NewRow();
                            drAccountCompany.lngFKCompany = vintPKCompany;
                            drAccountCompany.lngFKAccount = intPkAccount;

                            // Commit happens only after the link row is saved, so a new account is
                            // never committed without its company link.
                            if (blAccountCompany.SaveRow(drAccountCompany, ref intPkAccountCompany, ref rlsBLLMessage, ref cnn, ref trn))
                            {
                                // Update - Final step - Commit
                                trn.Commit();
                            }
                            else
                            {
                                // Rollback as there has been an error
                                trn.Rollback();
                                rvalue = false;
                            }
                        }
                        else
                        {
                            // An existing account is not given a new link here, so the transaction
                            // is committed straight after the account update.
                            trn.Commit();
                        }
                    }
                    else
                    {
                        // Rollback as there has been an error                       
                        trn.Rollback();
                        // A failed account save also undoes the credential write already made in
                        // trn.
                        rvalue = false;
                    }
                }
                else
                {
                    rvalue = false;
                }
            }
            catch (Exception ex)
            {
                // Any exception rolls back what trn holds before rethrowing; trn is null only if
                // the failure came before BeginTransaction.
                if (trn != null) { trn.Rollback(); }
                throw ex;
            }
            finally
            {
                if (cmd != null) { cmd.Dispose(); }
                // Disposing here closes the connection on every path, including the false returns
                // and rethrown exceptions.
                if (cnn != null) { cnn.Dispose(); }
            }

            return rvalue;
        }

        // Save Account from joined tables
        public bool SaveBureauAccount(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, int vintFKBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Bureau variant of SaveCompanyAccount: same credential-then-account order in one
            // transaction, with a tblAccountBureau link row for new accounts.
            bool rvalue = true;
            SqlTransaction trn = null;
            // Create our necessary objects
            clsConnection blConnection = new clsConnection();
            clsCredential blCredential = new clsCredential();
            clsAccount blAccount = new clsAccount();
            clsAccountBureau blAccountBureau = new clsAccountBureau();
            DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable dtCredential = new DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable();
            DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable dtAccount = new DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable();
            DORVAVO.Datasets.Standard.dstAccountBureau.tblAccountBureauDataTable dtAccountBureau = new DORVAVO.Datasets.Standard.dstAccountBureau.tblAccountBureauDataTable();
            DORVAVO.Datasets.Standard.dstAccountBureau.tblAccountBureauRow drAccountBureau;
            int intPkCredential = 0;
            int intPkAccount = 0;
            int intPkAccountBureau = 0;
            string strConString = "";
            System.Data.SqlClient.SqlConnection cnn = null;
            System.Data.SqlClient.SqlCommand cmd = null;

            try
            {
                // Begin transaction
                blConnection.GetConnectionString(ref strConString);
                cnn = new System.Data.SqlClient.SqlConnection(strConString);
                cmd = cnn.CreateCommand();
                // Now open the connection
                cnn.Open();
                // Now start the SQL transaction
                trn = cnn.BeginTransaction();
                cmd.Transaction = trn;

                bool blnNewAccount = false;

                // 0 or negative marks a new account; only then are the new credential key and the
                // bureau link applied.
                if (vdrAccount.lngPKAccount <= 0)
                {
                    blnNewAccount = true;
                }

                if (blCredential.SaveRow(vdrCredential, ref intPkCredential, ref rlsBLLMessage, ref cnn, ref trn))
                {
                    if (blnNewAccount)
                    {
                        vdrAccount.lngFKCredential = intPkCredential;
                    }
                    if (blAccount.SaveRow(vdrAccount, ref intPkAccount, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        if (blnNewAccount)
                        {
                            // Insert Account Bureau
                            drAccountBureau = (DORVAVO.Datasets.Standard.dstAccountBureau.tblAccountBureauRow)dtAccountBureau.NewRow();
                            // The link joins bureau vintFKBureau to the account key returned by
                            // the save above.
                            drAccountBureau.lngFKBureau = vintFKBureau;
                            drAccountBureau.lngFKAccount = intPkAccount;

                            // Commit comes only after the link; a failed link save rolls back the
                            // credential and account inserts too.
                            if (blAccountBureau.SaveRow(drAccountBureau, ref intPkAccountBureau, ref rlsBLLMessage, ref cnn, ref trn))
                            {
                                // Update - Final step - Commit
                                trn.Commit();
                            }
                            else
                            {
                                // Rollback as there has been an error
                                trn.Rollback();
                                rvalue = false;
                            }
                        }
                        else
                        {
                            trn.Commit();
                        }
                    }
                    else
                    {
                        // Rollback as there has been an error                       
                        trn.Rollback();
                        rvalue = false;
                    }
                }
                else
                {
                    rvalue = false;
                }
            }
            catch (Exception ex)
            {
                // As in SaveCompanyAccount, an exception rolls back trn when it exists, and the
                // exception is then rethrown.
                if (trn != null) { trn.Rollback(); }
                throw ex;
            }
            finally
            {
                if (cmd != null) { cmd.Dispose(); }
                if (cnn != null) { cnn.Dispose(); }
            }

            return rvalue;
        }

        // Save Account from joined tables
        public bool SaveDBAccount(DORVAVO.Datasets.Standard.dstCredential.tblCredentialRow vdrCredential, DORVAVO.Datasets.Standard.dstAccount.tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // DB variant of the joined save: a new account gets a tblAccountDB row holding only
            // its account key, with no company or bureau owner.
            bool rvalue = true;
            SqlTransaction trn = null;
            // Create our necessary objects
            clsConnection blConnection = new clsConnection();
            clsCredential blCredential = new clsCredential();
            clsAccount blAccount = new clsAccount();
            clsAccountDB blAccountDb = new clsAccountDB();
            DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable dtCredential = new DORVAVO.Datasets.Standard.dstCredential.tblCredentialDataTable();
            DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable dtAccount = new DORVAVO.Datasets.Standard.dstAccount.tblAccountDataTable();
            DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBDataTable dtAccountDb = new DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBDataTable();
            DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow drAccountDb;
            int intPkCredential = 0;
            int intPkAccount = 0;
            int intPkAccountDb = 0;
            string strConString = "";
            System.Data.SqlClient.SqlConnection cnn = null;
            System.Data.SqlClient.SqlCommand cmd = null;

            try
            {
                // Begin transaction
                blConnection.GetConnectionString(ref strConString);
                cnn = new System.Data.SqlClient.SqlConnection(strConString);
                cmd = cnn.CreateCommand();
                // Now open the connection
                cnn.Open();
                // Now start the SQL transaction
                trn = cnn.BeginTransaction();
                cmd.Transaction = trn;

                bool blnNewAccount = false;

                if (vdrAccount.lngPKAccount <= 0)
                {
                    blnNewAccount = true;
                }

                if (blCredential.SaveRow(vdrCredential, ref intPkCredential, ref rlsBLLMessage, ref cnn, ref trn))
                {
                    if (blnNewAccount)
                    {
                        // The new credential's key becomes the account's foreign key before the
                        // account insert, which is why the credential save comes first.
                        vdrAccount.lngFKCredential = intPkCredential;
                    }
                    if (blAccount.SaveRow(vdrAccount, ref intPkAccount, ref rlsBLLMessage, ref cnn, ref trn))
                    {
                        if (blnNewAccount)
                        {
                            // Insert Account DB
                            drAccountDb = (DORVAVO.Datasets.Standard.dstAccountDB.tblAccountDBRow)dtAccountDb.NewRow();
                            // Only lngFKAccount is set on the link row; other columns keep what
                            // NewRow gave them.
                            drAccountDb.lngFKAccount = intPkAccount;

                            if (blAccountDb.SaveRow(drAccountDb, ref intPkAccountDb, ref rlsBLLMessage, ref cnn, ref trn))
                            {
                                // Update - Final step - Commit
                                trn.Commit();
                            }
                            else
                            {
                                // Rollback as there has been an error
                                trn.Rollback();
                                rvalue = false;
                            }
                        }
                        else
                        {
                            // An existing DB account is committed after the account update alone.
                            trn.Commit();
                        }
                    }
                    else
                    {
                        // Rollback as there has been an error                       
                        trn.Rollback();
                        rvalue = false;
                    }
                }
                else
                {
                    rvalue = false;
                }
            }
            catch (Exception ex)
            {
                if (trn != null) { trn.Rollback(); }
                throw ex;
            }
            finally
            {
                if (cmd != null) { cmd.Dispose(); }
                if (cnn != null) { cnn.Dispose(); }
            }

            return rvalue;
        }

        #endregion

        #region Helpers

        public bool IsAccountTypeAlreadyPresent(AccountType venmAccountType, CredentialType venmCredentialType, int vlngFKCompany, int vlngFKBureau)
        {
            // rvalue starts true and is set false only when a row of the requested account type is
            // found, so true means no match.
            bool rvalue = true;
            clsAccount blAccount = new clsAccount();

            // Manage our checks
            DORVAVO.Datasets.Extended.dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable dtBureauAccount = new DORVAVO.Datasets.Extended.dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable();
            DORVAVO.Datasets.Extended.dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable dtCompanyAccount = new DORVAVO.Datasets.Extended.dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable();
            DORVAVO.Datasets.Extended.dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable dtDbAccount = new DORVAVO.Datasets.Extended.dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable();

            try
            {
                // The credential type picks the scope searched: a bureau by vlngFKBureau, a
                // company by vlngFKCompany, or all DB accounts, and the unused key argument is
                // ignored. Any other credential type leaves the result true.
                switch (venmCredentialType)
                {
                    case CredentialType.Bureau:
                        {
                            // If the lookup returns false, the table is not checked and the result
                            // stays true.
                            if (blAccount.GetRowsByBureau(vlngFKBureau, ref dtBureauAccount))
                            {
                                // Example: an account type whose int value is 3, checked against
                                // bureau rows with lngenmAccountType 1 and 3, finds one match, so
                                // the method returns false.
                                if (dtBureauAccount.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0) { rvalue = false; }
                            }
                            break;
                        }
                    case CredentialType.Company:
                        {
                            if (blAccount.GetRowsByCompany(vlngFKCompany, ref dtCompanyAccount))
                            {
                                // Same match test against the company's accounts; a single
                                // matching row is enough to return false.
                                if (dtCompanyAccount.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0) { rvalue = false; }
                            }
                            break;
                        }
                    case CredentialType.DB:
                        {
                            if (blAccount.GetRowsByDB(ref dtDbAccount))
                            {
                                // DB accounts are checked across the whole table, since
                                // GetRowsByDB takes no owner key.
                                if (dtDbAccount.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0) { rvalue = false; }
                            }
                            break;
                        }
                }
            }
            catch (Exception ex)
            {                
                throw ex;
            }

            return rvalue;
        }

        #endregion

        #region Pension Sync

        private bool GetPensionSyncIntermediaryRecord(ref DORVAVO.Datasets.Extended.dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryDataTable rdtPensionSyncIntermediary)
        {
            // Private wrapper over SelectPensionSyncIntermediary; GetPensionSyncIntermediaryID
            // calls it on a separate clsAccount instance.
            bool rvalue = true;
            clsDALAccount dalAccount = new clsDALAccount();
            try
            {
                rvalue = dalAccount.SelectPensionSyncIntermediary(ref rdtPensionSyncIntermediary);
            }
            catch (SqlException ex)
            {
                rvalue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return rvalue;
        }

        /// <summary>
        /// Supplies the pension sync intermediary identifier as a string through
        /// rintIntermediaryID, from a fixed value in development or from the first stored record
        /// otherwise.
        /// </summary>
        public bool GetPensionSyncIntermediaryID(ref string rintIntermediaryID)
        {
            bool rvalue = true;
            clsAccount blAccount = new clsAccount();
            DORVAVO.Datasets.Extended.dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryDataTable dtIntermediary = new DORVAVO.Datasets.Extended.dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryDataTable();
            DORVAVO.Datasets.Extended.dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryRow drIntermediary;
            GalneRen.clsGeneric generic = new GalneRen.clsGeneric();
            clsConfiguration blConfiguration = new clsConfiguration();
            try
            {
                // Both conditions must hold: the clsGeneric developer check and a Development
                // feature set. Because of &&, GetFeatureSet is called only after the developer
                // check passes, and the fixed identifier written below is used only then.
                if (generic.IsTalmevikDeveloper() && blConfiguration.GetFeatureSet() == FeatureSet.Development)
                {
                    // Hard code internal UAT
                    rintIntermediaryID = "YOUR_INTERMEDIARY_ID";
                }
                else
                {
                    // Outside that case the identifier comes from the stored record; a false
                    // lookup returns false and leaves rintIntermediaryID as the caller passed it.
                    if (blAccount.GetPensionSyncIntermediaryRecord(ref dtIntermediary))
                    {
                        // Only row 0 is read; a true result with an empty table throws here, and
                        // the exception is rethrown below.
                        drIntermediary = (DORVAVO.Datasets.Extended.dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryRow)dtIntermediary.Rows[0];
                        rintIntermediaryID = drIntermediary.strIdentifier;
                    }
                    else
                    {
                        rvalue = false;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return rvalue;
        }

        #endregion
    }
}
