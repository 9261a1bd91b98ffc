/*
 * Business-layer wrapper around a data-access account object. Its read methods fill tables the
 * caller passes by ref, and several of them add a text column strAccountType worked out per row
 * from the integer column lngenmAccountType. The three Save*Account methods share one
 * SqlConnection and one transaction across three steps: they save a credential row, then an
 * account row, and, for a new account only, a link row to a company, a bureau or the DB table.
 * They commit only when every step succeeds. Most methods return a Boolean and rethrow any
 * exception, and the ref message list collects user-facing failures. IsAccountTypeAlreadyPresent
 * and GetPensionSyncIntermediaryID build on the read methods through a fresh instance of this
 * class.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX;
using OBROTOR;
using System.Windows.Forms;
using System.Data.SqlTypes;



namespace OBROTOR
{
    /// <summary>
    /// The class has no fields, and every method creates its own helper objects, so an instance
    /// carries no state between calls and any two instances behave alike.
    /// </summary>
    public class clsAccount
    {
        //gets a row in account login for a given account type
        public Boolean GetRowsByAccountTypeForCompany(Int32 vlngPKCompany, DraleRix.Payroll.Enums.AccountType vintenmAccountType, ref dstxAccountLoginByAccountTypeForCompany.spxSelectAccountLoginByAccountTypeForCompanyDataTable rdtAccountLoginByAccountTypeForCompany)
        {
            // Returns exactly what the data-access select returns, and the caller's table is
            // handed straight to that select by ref. Exceptions are rethrown, so a false result
            // can only come from the select itself.
            Boolean blnRetVal = true;
            
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();


            try
            {
                blnRetVal = (objclsDALAccount.SelectByAccountTypeForCompany(vlngPKCompany, vintenmAccountType, ref rdtAccountLoginByAccountTypeForCompany));
                
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        //gets the login for the portal product
        public static Boolean GetLoginForPortal(ref string rstrUsername, ref string rstrPassword, ref List<clsBLLMessage> rlsMessage)
        {
            // Static, so it needs no instance. On success it reads only row 0 of the result and
            // ignores any further rows. If the select reports true with an empty table, the index
            // fails and that exception is rethrown. On failure the two ref strings keep the values
            // they came in with.
            Boolean blnRetVal = true;

            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();
            // The table is created here rather than supplied by the caller, so the rows never
            // leave this method; only the two strings do.
            dstxAccountLoginForPortal.spxSelectAccountLoginForPortalDataTable dtbAccountLoginForPortal = new dstxAccountLoginForPortal.spxSelectAccountLoginForPortalDataTable();

            try
            {
                // Only a true result is taken to carry a row; false is treated as the portal
                // credentials not having been stored.
                if (objclsDALAccount.SelectForPortal(ref dtbAccountLoginForPortal) == true)
                {
                    rstrUsername = (string)dtbAccountLoginForPortal[0].strUsername;
                    rstrPassword = (string)dtbAccountLoginForPortal[0].strPassword;
                }
                else
                {
                    // Add is called on rlsMessage directly, so the caller must pass a non-null
                    // list.
                    rlsMessage.Add(new clsBLLMessage("Authentication Error", "Authenticate", "Portal credentials not found. Please ensure that they have been provided.", clsEnum.enmMessageType.Critical));
                    blnRetVal = false;
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        //saves the portal login credentials
        public bool SavePortalLogin(string vstrUsername, string vstrPassword, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Saves a credential, then an account of type PensionSync pointing at it, then a DB
            // link row pointing at the account. The order matters because each row needs the key
            // produced by the save before it. The three saves are separate calls with no shared
            // connection or transaction, so a later failure does not undo an earlier save here.
            // Each failure branch appends one Critical message naming the failed step and returns
            // false; full success returns true directly.
            Boolean blnRetVal = false;
            clsCredential objclsCredential = new clsCredential();
            dstCredential.tblCredentialDataTable tblCredentialDataTable = new dstCredential.tblCredentialDataTable();
            // NewRow gives a detached row with the table's schema. The row is never added to the
            // table and only carries values to SaveRow.
            dstCredential.tblCredentialRow tblCredentialRow = (dstCredential.tblCredentialRow)tblCredentialDataTable.NewRow();

        

            // A separate instance handles the account save. Because the class holds no state, it
            // behaves the same as this one.
            clsAccount objclsAccount = new clsAccount();
            dstAccount.tblAccountDataTable tblAccountDataTable = new dstAccount.tblAccountDataTable();
            dstAccount.tblAccountRow tblAccountRow = (dstAccount.tblAccountRow)tblAccountDataTable.NewRow();


            clsAccountDB objclsAccountDB = new clsAccountDB();
            dstAccountDB.tblAccountDBDataTable tblAccountDBDataTable = new dstAccountDB.tblAccountDBDataTable();
            dstAccountDB.tblAccountDBRow tblAccountDBRow = (dstAccountDB.tblAccountDBRow)tblAccountDBDataTable.NewRow();

            // All three keys start at 0 and receive the new keys from the SaveRow calls. accounPK
            // is spelled as it stands.
            int credentialPK = 0;
            int accounPK = 0;
            int accountDBPK = 0;
      
            //input the variables into the data row

            try
            {

                // Only the username and password are set on the credential row; the other columns
                // keep whatever NewRow gave them.
                tblCredentialRow.strUsername = vstrUsername;
                tblCredentialRow.strPassword = vstrPassword;


                //save the credential
                if (objclsCredential.SaveRow(tblCredentialRow, ref credentialPK, ref rlsBLLMessage))
                {
                    
                    //set the FK and add the link table rows
                    tblAccountRow.lngFKCredential = credentialPK;
                    // The account is always typed PensionSync. Its credential foreign key comes
                    // from the credential save just above.
                    tblAccountRow.lngenmAccountType = (int)DraleRix.Payroll.Enums.AccountType.PensionSync;


                    //save the account
                    if (objclsAccount.SaveRow(tblAccountRow, ref accounPK, ref rlsBLLMessage))
                    {
                        //update the link table.
                        tblAccountDBRow.lngFKAccount = accounPK;
                        // The link row gets only the account key; no company or bureau column is
                        // set for this kind of link.
                        if (objclsAccountDB.SaveRow(tblAccountDBRow, ref accountDBPK, ref rlsBLLMessage))
                        {
                            // Returns at once; blnRetVal is not consulted on the success path.
                            return true;
                        }
                        else
                        {
                            blnRetVal = false;
                            rlsBLLMessage.Add(new clsBLLMessage("Unable to insert credential db", clsEnum.enmMessageType.Critical));
                        }
                    }
                    else
                    {
                        blnRetVal = false;
                        rlsBLLMessage.Add(new clsBLLMessage("Unable to insert account", clsEnum.enmMessageType.Critical));
                    }
                }
                else
                {
                    blnRetVal = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Unable to insert credential", clsEnum.enmMessageType.Critical));
                }

            }
            catch (Exception ex)
            {
                // An exception from any of the three saves leaves this method, so a caller gets
                // one of three outcomes: an exception, false with one message, or true.
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// After the select, a string column strAccountType is added if the table lacks it. Every
        /// row then gets the text for its lngenmAccountType, found by casting that value to the
        /// enum and asking the enum-conversion helper. This column step runs even when the select
        /// returns false, over whatever rows the table holds at that point. The Contains check lets
        /// a table that already has the column be passed in again without a duplicate-name error.
        /// </summary>
        public Boolean GetRowsByCompany(Int32 vlngFKCompany, ref dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable rdtAccountsByCompany)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();
            DraleRix.Payroll.EnumConversion.clsEnumConversion objclsEnumConversion = new DraleRix.Payroll.EnumConversion.clsEnumConversion();
            // One string is reused for every row: each conversion call overwrites it by ref before
            // it is written into that row.
            string strStringFromEnum = "";
            
            try
            {
                // The select's result becomes the return value; the column step below does not
                // change it.
                blnRetVal = (objclsDALAccount.SelectAccountsByCompany(vlngFKCompany, ref rdtAccountsByCompany));

                if (!rdtAccountsByCompany.Columns.Contains("strAccountType"))
                {
                    DataColumn aColumn = new DataColumn("strAccountType", typeof(String));
                    // The new column's cells start as DBNull until the loop fills them.
                    rdtAccountsByCompany.Columns.Add(aColumn);
                }
                foreach (DataRow dr in rdtAccountsByCompany.Rows)
                {
                    
                    // The cell is unboxed straight to the enum, so it must hold an int; a DBNull
                    // value fails the cast, and the exception is rethrown below.
                    objclsEnumConversion.GetAccountTypeFromEnum((DraleRix.Payroll.Enums.AccountType)dr["lngenmAccountType"], ref strStringFromEnum);

                    // Writing a cell turns an Unchanged row into a Modified row in the caller's
                    // table.
                    dr["strAccountType"] = strStringFromEnum;
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Follows the same pattern as GetRowsByCompany, but keyed on a bureau. Here strAccountType
        /// is added without an existence check, so the table passed in must not already have that
        /// column. DataColumnCollection.Add throws DuplicateNameException for a repeated name, and
        /// that exception is rethrown.
        /// </summary>
        public Boolean GetRowsByBureau(Int32 vlngFKBureau, ref dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable rdtAccountsByBureau)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();
            DraleRix.Payroll.EnumConversion.clsEnumConversion objclsEnumConversion = new DraleRix.Payroll.EnumConversion.clsEnumConversion();
            string strStringFromEnum = "";

            try
            {
                // The column step below runs whether this result is true or false.
                blnRetVal = (objclsDALAccount.SelectAccountsByBureau(vlngFKBureau, ref rdtAccountsByBureau));

                DataColumn aColumn = new DataColumn("strAccountType", typeof(String));
                rdtAccountsByBureau.Columns.Add(aColumn);
                foreach (DataRow dr in rdtAccountsByBureau.Rows)
                {

                    objclsEnumConversion.GetAccountTypeFromEnum((DraleRix.Payroll.Enums.AccountType)dr["lngenmAccountType"], ref strStringFromEnum);

                    dr["strAccountType"] = strStringFromEnum;
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Takes no key and reads whatever rows the DB select returns. Unlike the company and
        /// bureau versions, it adds and fills strAccountType only when the select reports true. A
        /// false result leaves the table without that column, so callers should check the return
        /// before reading it. As in the bureau version, the column is added without an existence
        /// check.
        /// </summary>
        public Boolean GetRowsByDB(ref dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable rdtAccountsByDB)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();
            DraleRix.Payroll.EnumConversion.clsEnumConversion objclsEnumConversion = new DraleRix.Payroll.EnumConversion.clsEnumConversion();
            string strStringFromEnum = "";

            try
            {
                blnRetVal = (objclsDALAccount.SelectAccountsByDB( ref rdtAccountsByDB));

                if (blnRetVal)
                {
                    DataColumn aColumn = new DataColumn("strAccountType", typeof(String));
                    rdtAccountsByDB.Columns.Add(aColumn);
                    foreach (DataRow dr in rdtAccountsByDB.Rows)
                    {


                        // Each row gets the text for its own lngenmAccountType, through the same
                        // by-ref reuse of strStringFromEnum as GetRowsByCompany.
                        objclsEnumConversion.GetAccountTypeFromEnum((DraleRix.Payroll.Enums.AccountType)dr["lngenmAccountType"], ref strStringFromEnum);

                        dr["strAccountType"] = strStringFromEnum;
                    }
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }


        #region Account Save Bundles

        /// <summary>
        /// Saves one company account as a single unit: the credential, the account and, for a new
        /// account only, an AccountCompany row linking vintPKCompany to the new account key. Every
        /// save receives cnn and rtrn by ref, so the rows commit together or are rolled back
        /// together. For an existing account the link row is not written, and the commit follows
        /// the account save.
        /// </summary>
        public Boolean SaveCompanyAccount(dstCredential.tblCredentialRow vdrCredential, dstAccount.tblAccountRow vdrAccount, Int32 vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            // Declared outside try so the catch block can roll back a transaction that began
            // before the failure.
            SqlTransaction rtrn = null;
            
            
            //classes
            clsConnection objclsConnection = new clsConnection();
            clsCredential objclsCredential = new clsCredential();
            clsAccount objclsAccount = new clsAccount();
            clsAccountCompany objclsAccountCompany = new clsAccountCompany();

            //datasets
            dstCredential.tblCredentialDataTable tblCredentialDataTable = new dstCredential.tblCredentialDataTable();
            dstAccount.tblAccountDataTable tblAccountDataTable = new dstAccount.tblAccountDataTable();
            dstAccountCompany.tblAccountCompanyDataTable tblAccountCompanyDataTable = new dstAccountCompany.tblAccountCompanyDataTable();
            dstAccountCompany.tblAccountCompanyRow tblAccountCompanyRow;
            // Declared outside try so finally can dispose it on every path.
            SqlConnection cnn = null;

            Int32 intPKCredential = 0;
            Int32 intPKAccount = 0;
            Int32 intPKAccountType = 0;

            //connection string variables
            string strConn = "";
            //get the connection string
            try
            {
                //get the connection string
                objclsConnection.GetConnectionString(ref strConn);
                
                //create the connection
                cnn = new SqlConnection(strConn);
                // The command is given the transaction but is never executed here; each SaveRow
                // gets the connection and transaction itself.
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                // BeginTransaction needs an open connection, so Open must come first.
                rtrn = cnn.BeginTransaction();
                cmd.Transaction = rtrn;
                //Declare boolean for use checking whether it is a new account or an update
                Boolean blnNewAccount = false;

                //if we are dealing with a fresh account (i.e. the account type is not already present for the company), set the flag
                if (vdrAccount.lngPKAccount <= 0)
                {
                    // For example, lngPKAccount 0 or -1 marks a new account, while 12 marks an
                    // update. SaveRow updates only when the key is above 0, so this flag and
                    // SaveRow's insert-or-update choice always agree.
                    blnNewAccount = true;
                }


                //Insert the new credential record
                if (objclsCredential.SaveRow(vdrCredential, ref intPKCredential, ref rlsBLLMessage, ref cnn, ref rtrn))
                {
                    // Only a new account is pointed at the credential just saved; an existing
                    // account keeps its stored lngFKCredential.
                    if (blnNewAccount) { vdrAccount.lngFKCredential = intPKCredential; }
                    //insert the new account record
                    if (objclsAccount.SaveRow(vdrAccount, ref intPKAccount, ref rlsBLLMessage, ref cnn, ref rtrn))
                    {
                        if (blnNewAccount)
                        {
                            // The typed table only supplies a row with the right schema; the row
                            // is never added to it.
                            tblAccountCompanyRow = (dstAccountCompany.tblAccountCompanyRow)tblAccountCompanyDataTable.NewRow();
                            tblAccountCompanyRow.lngFKCompany = vintPKCompany;
                            tblAccountCompanyRow.lngFKAccount = intPKAccount;
                            // intPKAccountType receives the link row's key and is not read
                            // afterwards.
                            if (objclsAccountCompany.SaveRow(tblAccountCompanyRow, ref intPKAccountType, ref rlsBLLMessage, ref cnn, ref rtrn))
                            {
                                //Commit the transaction
                                rtrn.Commit();
                                // The commit makes the credential, account and link rows permanent
                                // together.
                                blnRetVal = true;
                            }
                            else
                            {
                                // Rolling back here also undoes the credential and account saved
                                // earlier under the same transaction.
                                rtrn.Rollback();
                                blnRetVal = false;
                            }
                        }
                        else
                        {
                            //Commit the transaction
                            rtrn.Commit();
                            // An existing account has its credential and account changes committed
                            // with no link row written.
                            blnRetVal = true;
                        }
                    }
                    else
                    {
                        rtrn.Rollback();
                        blnRetVal = false;
                    }
                }
                else
                {
                    // This branch returns false without committing; the open transaction ends
                    // uncommitted when the connection is disposed in finally.
                    blnRetVal = false;
                }
            }
            catch (Exception Ex)
            {
                // rtrn is still null only when the failure came before BeginTransaction, for
                // example in GetConnectionString or Open.
                if (rtrn != null) { rtrn.Rollback(); }
                throw Ex;
            }
            finally
            {
                // Disposing closes the connection on every path: after a commit, a rollback or a
                // rethrow.
                if (cnn != null) { cnn.Dispose(); }
            }

            return blnRetVal;
        }

        /// <summary>
        /// Takes the same steps as SaveCompanyAccount. The difference is the link row for a new
        /// account, which is an AccountBureau row joining vintFKBureau to the new account key.
        /// </summary>
        public Boolean SaveBureauAccount(dstCredential.tblCredentialRow vdrCredential, dstAccount.tblAccountRow vdrAccount, Int32 vintFKBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            SqlTransaction rtrn = null;


            //classes
            clsConnection objclsConnection = new clsConnection();
            clsCredential objclsCredential = new clsCredential();
            clsAccount objclsAccount = new clsAccount();
            clsAccountBureau objclsAccountBureau = new clsAccountBureau();

            //datasets
            dstCredential.tblCredentialDataTable tblCredentialDataTable = new dstCredential.tblCredentialDataTable();
            dstAccount.tblAccountDataTable tblAccountDataTable = new dstAccount.tblAccountDataTable();
            dstAccountBureau.tblAccountBureauDataTable tblAccountBureauDataTable = new dstAccountBureau.tblAccountBureauDataTable();
            dstAccountBureau.tblAccountBureauRow tblAccountBureauRow;
            SqlConnection cnn = null;

            int intPKCredential = 0;
            int intPKAccount = 0;
            int intPKAccountType = 0;

     
            //connection string variables
            string strConn = "";
            //get the connection string
            try
            {
                //get the connection string
                objclsConnection.GetConnectionString(ref strConn);

                //create the connection
                cnn = new SqlConnection(strConn);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                rtrn = cnn.BeginTransaction();
                cmd.Transaction = rtrn;
                //Declare boolean for use checking whether it is a new account or an update
                Boolean blnNewAccount = false;

                //if we are dealing with a fresh account (i.e. the account type is not already present for the company), set the flag
                if (vdrAccount.lngPKAccount <= 0)
                {
                    // Same rule as the company version: a key of 0 or below means insert plus a
                    // new link row, and a key above 0 means update only.
                    blnNewAccount = true;
                }

                //Insert the new credential record
                if (objclsCredential.SaveRow(vdrCredential, ref intPKCredential, ref rlsBLLMessage, ref cnn, ref rtrn))
                {
                    if (blnNewAccount) { vdrAccount.lngFKCredential = intPKCredential; }
                       
                    //insert the new account record
                    if (objclsAccount.SaveRow(vdrAccount, ref intPKAccount, ref rlsBLLMessage, ref cnn, ref rtrn))
                    {
                        if (blnNewAccount)
                        {
                            
                            // Only lngFKBureau and lngFKAccount are set on the link row before it
                            // is saved.
                            tblAccountBureauRow = (dstAccountBureau.tblAccountBureauRow)tblAccountBureauDataTable.NewRow();
                            tblAccountBureauRow.lngFKBureau = vintFKBureau;
                            tblAccountBureauRow.lngFKAccount = intPKAccount;
                            
                            // intPKAccountType receives the bureau link key and is not read
                            // afterwards.
                            if (objclsAccountBureau.SaveRow(tblAccountBureauRow, ref  intPKAccountType, ref rlsBLLMessage, ref cnn, ref rtrn))
                            {
                                //Commit the transaction
                                rtrn.Commit();
                                blnRetVal = true;
                            }
                            else
                            {
                                // Undoes the credential and account writes made earlier under
                                // rtrn.
                                rtrn.Rollback();
                                blnRetVal = false;
                            }
                        }
                        else
                        {
                            //Commit the transaction
                            rtrn.Commit();
                            blnRetVal = true;
                        }
                    }
                    else
                    {
                        rtrn.Rollback();
                        blnRetVal = false;
                    }
                }
                else
                {
                    // As in the company version, the transaction is left uncommitted and ends when
                    // the connection is disposed in finally.
                    blnRetVal = false;
                }
            }
            catch (Exception Ex)
            {
                if (rtrn != null) { rtrn.Rollback(); }
                throw Ex;
            }
            finally
            {
                if (cnn != null) { cnn.Dispose(); }
            }

            return blnRetVal;
        }

        /// <summary>
        /// Takes the same steps with no owner key. For a new account the link row is an AccountDB
        /// row carrying only the new account key, the same shape SavePortalLogin writes. Here,
        /// though, the write happens inside the shared transaction.
        /// </summary>
        public Boolean SaveDBAccount(dstCredential.tblCredentialRow vdrCredential, dstAccount.tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            SqlTransaction rtrn = null;


            //classes
            clsConnection objclsConnection = new clsConnection();
            clsCredential objclsCredential = new clsCredential();
            clsAccount objclsAccount = new clsAccount();
            clsAccountDB objclsAccountDB = new clsAccountDB();
            

            //datasets
            dstCredential.tblCredentialDataTable tblCredentialDataTable = new dstCredential.tblCredentialDataTable();
            dstAccount.tblAccountDataTable tblAccountDataTable = new dstAccount.tblAccountDataTable();
            dstAccountDB.tblAccountDBDataTable tblAccountDBDataTable = new dstAccountDB.tblAccountDBDataTable();
            dstAccountDB.tblAccountDBRow tblAccountDBRow;
            SqlConnection cnn = null;

            int intPKCredential = 0;
            int intPKAccount = 0;
            int intPKAccountType = 0;

            //connection string variables
            string strConn = "";
            //get the connection string
            try
            {
                //get the connection string
                objclsConnection.GetConnectionString(ref strConn);

                //create the connection
                cnn = new SqlConnection(strConn);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                rtrn = cnn.BeginTransaction();
                cmd.Transaction = rtrn;
                //Declare boolean for use checking whether it is a new account or an update
                Boolean blnNewAccount = false;

                //if we are dealing with a fresh account (i.e. the account type is not already present for the company), set the flag
                if (vdrAccount.lngPKAccount <= 0)
                {
                    blnNewAccount = true;
                }
                
                //Insert the new credential record
                if (objclsCredential.SaveRow(vdrCredential, ref intPKCredential, ref rlsBLLMessage, ref cnn, ref rtrn))
                {

                    // As in the other bundles, only a new account takes the fresh credential key.
                    if (blnNewAccount) { vdrAccount.lngFKCredential = intPKCredential; }
                
                    //insert the new account record
                    if (objclsAccount.SaveRow(vdrAccount, ref intPKAccount, ref rlsBLLMessage, ref cnn, ref rtrn))
                    {

                        if (blnNewAccount)
                        {
                            tblAccountDBRow = (dstAccountDB.tblAccountDBRow)tblAccountDBDataTable.NewRow();
                            tblAccountDBRow.lngFKAccount = intPKAccount;

                            
                            // The commit waits for this link save, so a false return never leaves
                            // a new DB account committed without its link row.
                            if (objclsAccountDB.SaveRow(tblAccountDBRow, ref intPKAccountType, ref rlsBLLMessage, ref cnn, ref rtrn))
                            {
                                //Commit the transaction
                                rtrn.Commit();
                                blnRetVal = true;
                            }
                            else
                            {
                                rtrn.Rollback();
                                blnRetVal = false;
                            }
                        }
                        else
                        {
                            //Commit the transaction
                            rtrn.Commit();
                            blnRetVal = true;
                        }
                    }
                    else
                    {
                        rtrn.Rollback();
                        blnRetVal = false;
                    }
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (Exception Ex)
            {
                if (rtrn != null) { rtrn.Rollback(); }
                throw Ex;
            }
            finally
            {
                if (cnn != null) { cnn.Dispose(); }
            }

            return blnRetVal;        
        }

        #endregion


        //check the account type present against the company
        public Boolean IsAccountTypeAlreadyPresent(DraleRix.Payroll.Enums.AccountType venmAccountType, DraleRix.Payroll.Enums.CredentialType venmCredentialType, Int32 vlngFKCompany, Int32 vlngFKBureau)
        {
            // Loads every account in one scope and reports whether any row's lngenmAccountType
            // equals the requested type. The credential type picks the scope: the first case reads
            // by vlngFKBureau, CompanyPAYE by vlngFKCompany, and DB reads all DB accounts. Only
            // the key for the chosen case is used. Any other credential type, or a load that
            // returns false, gives false. For example, if the loaded rows hold type values 2 and 5
            // and the requested type casts to 5, the count is 1 and the result is true.
            Boolean blnRetVal = false;
            clsAccount objclsAccount = new clsAccount();
            // All three tables are created fresh on each call, so the bureau and DB readers, which
            // add strAccountType without checking, never meet the column already present.
            dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable tblAccountByBureauDataTable = new dstxSelectAccountsByBureau.spxSelectAccountsByBureauDataTable();
            dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable tblAccountByCompanyDataTable = new dstxSelectAccountsByCompany.spxSelectAccountsByCompanyDataTable();
            dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable tblAccountByDBDataTable = new dstxSelectAccountsByDB.spxSelectAccountsByDBDataTable();

            try
            {
                // A credential type matching none of the three cases falls through with blnRetVal
                // still false.
                switch (venmCredentialType)
                {
                    case DraleRix.Payroll.Enums.CredentialType.CompanyCorpr8:
                        {
                            //load the datatable with all the account details by type
                            if (objclsAccount.GetRowsByBureau(vlngFKBureau, ref tblAccountByBureauDataTable))
                            {
                                //filter the datatable down to acount type needed
                                if (tblAccountByBureauDataTable.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0)
                                {
                                    blnRetVal = true;
                                }
                            }
                            break;
                        }
                    // This case reads by vlngFKCompany; vlngFKBureau is not used.
                    case DraleRix.Payroll.Enums.CredentialType.CompanyPAYE:
                        {
                            //load the datatable with all the account details by type
                            if (objclsAccount.GetRowsByCompany(vlngFKCompany, ref tblAccountByCompanyDataTable))
                            {
                                //filter the datatable down to acount type needed
                                if (tblAccountByCompanyDataTable.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0)
                                {
                                    blnRetVal = true;
                                }
                            }
                            break;
                        }
                    // This case takes neither key and checks across all DB accounts.
                    case DraleRix.Payroll.Enums.CredentialType.DB:
                        {
                            //load the datatable with all the account details by type
                            if (objclsAccount.GetRowsByDB(ref tblAccountByDBDataTable))
                            {
                                //filter the datatable down to acount type needed
                                if (tblAccountByDBDataTable.Where(r => r.lngenmAccountType == (int)venmAccountType).Count() > 0)
                                {
                                    blnRetVal = true;
                                }
                            }
                            break;
                        }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRetVal;

        }

        //pension section

        private Boolean GetPensionSyncIntermediaryRecord(ref dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryDataTable rdtPensionSyncIntermediary)
        {
            // Private, and in this class called only by GetPensionSyncIntermediaryID. It passes
            // the caller's table to the data-access select and returns that select's result.
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();

            try
            {
                blnRetVal = (objclsDALAccount.SelectPensionSyncIntermediary(ref rdtPensionSyncIntermediary));
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Fills the ref string from one of two sources. When the clsGeneric check passes and the
        /// configured feature set is FULL, it returns a fixed test identifier without any database
        /// call. Otherwise it reads the pension sync intermediary record and returns strIdentifier
        /// from its first row. A false read returns false and leaves the ref string as it was
        /// passed in.
        /// </summary>
        public Boolean GetPensionSyncIntermediaryID(ref string rintIntermediaryID)
        {
            Boolean blnRetVal = true;

            clsAccount objclsAccount = new clsAccount();
            dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryDataTable tblPensionSyncIntermediaryTable = new dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryDataTable();
            dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryRow tblPensionSyncIntermediaryRow;

            
            // Both checks must hold for the test identifier; because of &&, the feature-set lookup
            // is skipped when the first check fails.
            DraleRix.clsGeneric objclsGeneric = new DraleRix.clsGeneric();
            clsConfiguration objclsConfiguration = new clsConfiguration();

            try
            {
                //check if this is a talmevik machine and the feature set is full
                if (objclsGeneric.IsTalmevikDeveloper() && objclsConfiguration.GetFeatureSet() == DraleRix.Generic.Enums.FeatureSet.FULL)
                {
                    //return the test intermediary id
                    rintIntermediaryID = "TEST_INTERMEDIARY_ID_PLACEHOLDER";
                }
                else
                {
                    //execute the get record function to get the data from the server.
                    if (objclsAccount.GetPensionSyncIntermediaryRecord(ref tblPensionSyncIntermediaryTable))
                    {
                        // Only the first row is read. A true result with no rows throws at
                        // Rows[0], and that exception is rethrown.
                        tblPensionSyncIntermediaryRow = (dstxSelectPensionSyncIntermediary.spxSelectPensionSyncIntermediaryRow)tblPensionSyncIntermediaryTable.Rows[0];
                        rintIntermediaryID = tblPensionSyncIntermediaryRow.strIdentifier;

                        
                    }
                    else
                    {
                        blnRetVal = false;
                    }
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRetVal;

        }

        #region Standard Functions

        /// <summary>
        /// Passes one account key to the data-access select and returns its result. Exceptions are
        /// rethrown with their type unchanged.
        /// </summary>
        public Boolean GetAccountRow(Int32 vintPK, ref dstAccount.tblAccountDataTable rdtAccount)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();

            try
            {
                blnRetVal = (objclsDALAccount.SelectRow(vintPK, ref rdtAccount));
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same pass-through for all account rows, with no key or filter.
        /// </summary>
        public Boolean GetAccountRows(ref dstAccount.tblAccountDataTable rdtAccount)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();

            try
            {
                blnRetVal = (objclsDALAccount.SelectRows(ref rdtAccount));
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Deletes one account by key through the data-access layer and returns that call's result.
        /// </summary>
        public Boolean DeleteAccountRow(Int32 vintPK)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();

            try
            {
                blnRetVal = (objclsDALAccount.DeleteRow(vintPK));
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Calls the data-access DeleteRows, which takes no key or filter.
        /// </summary>
        public Boolean DeleteAccountRows()
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();

            try
            {
                blnRetVal = (objclsDALAccount.DeleteRows());
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Runs ValidateAccount first and inserts only when it passes, handing the message list to
        /// the validator. A failed validation returns false without calling the insert.
        /// </summary>
        public Boolean InsertRow(dstAccount.tblAccountRow vdrAccount, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();
            clsAccountValidate objclsAccountValidate = new clsAccountValidate();

            try
            {
                if (objclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed through by ref for the data-access insert to
                    // fill.
                    blnRetVal = (objclsDALAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted));
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same as the overload above, except the insert runs on the caller's connection and
        /// transaction, passed on by ref. This method neither commits nor rolls back, so the caller
        /// owns both.
        /// </summary>
        public Boolean InsertRow(dstAccount.tblAccountRow vdrAccount, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();
            clsAccountValidate objclsAccountValidate = new clsAccountValidate();

            try
            {
                if (objclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    blnRetVal = (objclsDALAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn));
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Validates, then updates the row identified by the key the row already holds; a failed
        /// validation skips the update and returns false.
        /// </summary>
        public Boolean UpdateRow(dstAccount.tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();
            clsAccountValidate objclsAccountValidate = new clsAccountValidate();

            try
            {
                if (objclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    blnRetVal = (objclsDALAccount.UpdateRow(vdrAccount));
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Transactional form of UpdateRow. The caller's rcnn and rtrn are passed through, and the
        /// caller decides whether to commit or roll back.
        /// </summary>
        public Boolean UpdateRow(dstAccount.tblAccountRow vdrAccount, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();
            clsAccountValidate objclsAccountValidate = new clsAccountValidate();

            try
            {
                if (objclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    blnRetVal = (objclsDALAccount.UpdateRow(vdrAccount, ref rcnn, ref rtrn));
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Chooses insert or update from the row's own key and, unlike InsertRow and UpdateRow,
        /// calls no validator. For example, lngPKAccount 7 updates and leaves rintPKRowJustInserted
        /// as passed in, while 0 sends it to the insert to receive the new key. rlsBLLMessage is
        /// accepted but not used here.
        /// </summary>
        public Boolean SaveRow(dstAccount.tblAccountRow vdrAccount, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();

            try
            {
                // A key above 0 means the row already exists.
                if (vdrAccount.lngPKAccount > 0)
                {
                    blnRetVal = (objclsDALAccount.UpdateRow(vdrAccount));
                }
                else
                {
                    blnRetVal = (objclsDALAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted));
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Transactional form used by the three Save*Account methods, with the same key rule. Every
        /// statement runs on rcnn and rtrn, so the caller's commit or rollback covers it.
        /// </summary>
        public Boolean SaveRow(dstAccount.tblAccountRow vdrAccount, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();

            try
            {
                if (vdrAccount.lngPKAccount > 0)
                {
                    blnRetVal = (objclsDALAccount.UpdateRow(vdrAccount, ref rcnn, ref rtrn));
                }
                else
                {
                    blnRetVal = (objclsDALAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted, ref rcnn, ref rtrn));
                }
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Reads the accounts whose credential foreign key equals vintFK through the data-access
        /// select and returns its result.
        /// </summary>
        public Boolean GetRowsByFKCredential(Int32 vintFK, ref dstAccount.tblAccountDataTable rdtAccount)
        {
            Boolean blnRetVal = true;
            QUAVOLIX.clsDALAccount objclsDALAccount = new QUAVOLIX.clsDALAccount();

            try
            {
                blnRetVal = (objclsDALAccount.SelectByFKCredential(vintFK, ref rdtAccount));
            }
            catch (SqlException Ex_SQL)
            {
                blnRetVal = false;
                throw Ex_SQL;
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
