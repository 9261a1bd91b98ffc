/*
 * Moves contact data from a portal view into the standard AEContact table. The read methods pass
 * straight to clsDALPortalAEContact and fill a typed view table supplied by the caller.
 * SavePortalAEContact opens its own connection and transaction. It loads the existing AEContact
 * row when the portal row has a positive key, or builds a new row through
 * SetDefaultsForNewAEContact. It copies the portal columns across with
 * TransferPortalAEContactToAEContact, then passes the row to clsAEContact.SaveRow on that
 * transaction and commits or rolls back according to the result. Every method here rethrows any
 * exception it catches.
 */
using System; 
using System.Collections.Generic; 
using System.Data.SqlClient; 
using System.Windows.Forms; 
using DORVAVO; 

 

namespace BRASAVEL 
{ 
    //---------------------------------------------------------------------------- 
    //    Class       :   clsPortalAEContact 
    // 
    //    Description :   Business Logic Layer class for PortalAEContact 
    // 
    //---------------------------------------------------------------------------- 
    public class clsPortalAEContact 
    { 
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   GetPortalAEContactRow 
        // 
        //    Description :   Returns a single PortalAEContact dataset row preserving data errors 
        // 
        //    Arguments   :   (input)     PK of row to get 
        //                                PortalAEContact dataset populated with that row 
        //--------------------------------------------------------------------------------------------- 
        public bool GetPortalAEContactRow(Int32 vintPK, ref DORVAVO.Datasets.Extended.dstxPortalAEContact.vwPortalAEContactDataTable rdtPortalAEContact) 
        { 
            // Starts true, but the data layer's return value replaces it whenever the call
            // completes.
            Boolean blnFound = true; 
            clsDALPortalAEContact objDALPortalAEContact = new clsDALPortalAEContact(); 
     
            try 
            { 
                // The view table is passed by ref, so the caller's table is filled in place. The
                // returned flag comes from the data layer unchanged.
                blnFound = objDALPortalAEContact.SelectRow(vintPK, ref rdtPortalAEContact); 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                // Setting false here has no effect on the caller, because the exception is
                // rethrown and nothing is returned.
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            // Reached only when SelectRow returned without throwing.
            return blnFound;
        }

        //--------------------------------------------------------------------------------------------- 
        //    Procedure   :   GetPortalAEContactRows 
        // 
        //    Description :   Returns all PortalAEContact dataset rows preserving data errors 
        // 
        //    Arguments   :   (input)     PortalAEContact dataset populated with all rows 
        //--------------------------------------------------------------------------------------------- 
        public bool GetPortalAEContactRows(ref DORVAVO.Datasets.Extended.dstxPortalAEContact.vwPortalAEContactDataTable rdtPortalAEContact) 
        { 
            // Same pattern as GetPortalAEContactRow, but with no key filter.
            Boolean blnFound = true; 
            clsDALPortalAEContact objDALPortalAEContact = new clsDALPortalAEContact(); 
     
            try 
            { 
                // Fills the caller's table with every row the data layer returns for the portal
                // view.
                blnFound = objDALPortalAEContact.SelectRows(ref rdtPortalAEContact); 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            return blnFound;
        }

        /// <summary>
        /// Copies each named portal column onto the AEContact row and replaces database nulls with
        /// 0 for number columns or an empty string for text columns. The target row's own key is
        /// not among the copied columns, so an existing row keeps its identity. Only the columns
        /// listed are changed; any other column on the target keeps its current value.
        /// </summary>
        public bool TransferPortalAEContactToAEContact(ref DORVAVO.Datasets.Extended.dstxPortalAEContact.vwPortalAEContactRow rdrAEContactPortal, ref DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow rdrAEContact)
        {
            //---------------------------------------------------------------------------- 
            //    Procedure   : TransferPortalAEContactToAEContact 
            // 
            //    Description : Transfer PortalAEContact row to AEContact Row preserving data errors 
            // 
            //    Arguments   : (input)     PortalAEContact dataset 
            //                 (input)     AEContact dataset 
            // 
            //---------------------------------------------------------------------------- 
            Boolean blnFound = true; 
     
            // Each column is checked with IsNull before it is read, because a typed dataset
            // property getter throws when the underlying value is DBNull.
            try 
            { 
                //lngFKLUTitle 
                if (rdrAEContactPortal.IsNull("lngFKLUTitle")) 
                { 
                    // A null title lookup is stored as 0 rather than left null on the target row.
                    rdrAEContact.lngFKLUTitle = 0; 
                } 
                else 
                { 
                    rdrAEContact.lngFKLUTitle = rdrAEContactPortal.lngFKLUTitle; 
                } 
                //lngContactType 
                if (rdrAEContactPortal.IsNull("lngContactType")) 
                { 
                    rdrAEContact.lngContactType = 0; 
                } 
                else 
                { 
                    rdrAEContact.lngContactType = rdrAEContactPortal.lngContactType; 
                } 
                //strSurname 
                if (rdrAEContactPortal.IsNull("strSurname")) 
                { 
                    // Text columns default to an empty string, so the target row never receives
                    // DBNull for these fields.
                    rdrAEContact.strSurname = ""; 
                } 
                else 
                { 
                    rdrAEContact.strSurname = rdrAEContactPortal.strSurname; 
                } 
                //strForename 
                if (rdrAEContactPortal.IsNull("strForename")) 
                { 
                    rdrAEContact.strForename = ""; 
                } 
                else 
                { 
                    rdrAEContact.strForename = rdrAEContactPortal.strForename; 
                } 
                //strEmail 
                if (rdrAEContactPortal.IsNull("strEmail")) 
                { 
                    rdrAEContact.strEmail = ""; 
                } 
                else 
                { 
                    rdrAEContact.strEmail = rdrAEContactPortal.strEmail; 
                } 
                //strTelephoneNumber 
                if (rdrAEContactPortal.IsNull("strTelephoneNumber")) 
                { 
                    rdrAEContact.strTelephoneNumber = ""; 
                } 
                else 
                { 
                    rdrAEContact.strTelephoneNumber = rdrAEContactPortal.strTelephoneNumber; 
                } 
                //strCompanyName 
                if (rdrAEContactPortal.IsNull("strCompanyName")) 
                { 
                    rdrAEContact.strCompanyName = ""; 
                } 
                else 
                { 
                    rdrAEContact.strCompanyName = rdrAEContactPortal.strCompanyName; 
                } 
                //strAddress1 
                if (rdrAEContactPortal.IsNull("strAddress1")) 
                { 
                    rdrAEContact.strAddress1 = ""; 
                } 
                else 
                { 
                    rdrAEContact.strAddress1 = rdrAEContactPortal.strAddress1; 
                } 
                //strAddress2 
                if (rdrAEContactPortal.IsNull("strAddress2")) 
                { 
                    rdrAEContact.strAddress2 = ""; 
                } 
                else 
                { 
                    rdrAEContact.strAddress2 = rdrAEContactPortal.strAddress2; 
                } 
                //strAddress3 
                if (rdrAEContactPortal.IsNull("strAddress3")) 
                { 
                    rdrAEContact.strAddress3 = ""; 
                } 
                else 
                { 
                    rdrAEContact.strAddress3 = rdrAEContactPortal.strAddress3; 
                } 
                //strAddress4 
                if (rdrAEContactPortal.IsNull("strAddress4")) 
                { 
                    rdrAEContact.strAddress4 = ""; 
                } 
                else 
                { 
                    rdrAEContact.strAddress4 = rdrAEContactPortal.strAddress4; 
                } 
                //strPostcode 
                if (rdrAEContactPortal.IsNull("strPostcode")) 
                { 
                    rdrAEContact.strPostcode = ""; 
                } 
                else 
                { 
                    rdrAEContact.strPostcode = rdrAEContactPortal.strPostcode; 
                } 
                //strCountry 
                if (rdrAEContactPortal.IsNull("strCountry")) 
                { 
                    rdrAEContact.strCountry = ""; 
                } 
                else 
                { 
                    rdrAEContact.strCountry = rdrAEContactPortal.strCountry; 
                } 
                //lngFKCompany 
                if (rdrAEContactPortal.IsNull("lngFKCompany")) 
                { 
                    // Example: a portal row whose company column is null ends up with lngFKCompany
                    // 0 on the AEContact row.
                    rdrAEContact.lngFKCompany = 0; 
                } 
                else 
                { 
                    rdrAEContact.lngFKCompany = rdrAEContactPortal.lngFKCompany; 
                } 
                //lngWPKAEContact 
                if (rdrAEContactPortal.IsNull("lngWPKAEContact")) 
                { 
                    // The lngWPKAEContact column is copied as it stands, with 0 when it is null.
                    rdrAEContact.lngWPKAEContact = 0; 
                } 
                else 
                { 
                    rdrAEContact.lngWPKAEContact = rdrAEContactPortal.lngWPKAEContact; 
                } 
                //lngenmPortalRowStatus 
                if (rdrAEContactPortal.IsNull("lngenmPortalRowStatus")) 
                { 
                    // The portal row status is carried across too, so the saved AEContact row
                    // records it.
                    rdrAEContact.lngenmPortalRowStatus = 0; 
                } 
                else 
                { 
                    rdrAEContact.lngenmPortalRowStatus = rdrAEContactPortal.lngenmPortalRowStatus; 
                } 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                // Nothing in the try block issues SQL, so in practice this path is reached only by
                // exceptions raised from the data layer types.
                blnFound = false; 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                blnFound = false; 
                throw (Excep); 
            } 
     
            // Normally returns true; any failure leaves the method through a throw instead.
            return blnFound;
        }

        //--------------------------------------------------------------------------------------------- 
        //    Procedure   : SavePortalAEContact 
        // 
        //    Description : Insert or Update Portal AEContact row preserving data errors 
        // 
        // 
        //    Arguments   : (input)     PortalAEContact row 
        // 
        //--------------------------------------------------------------------------------------------- 
        public bool SavePortalAEContact(DORVAVO.Datasets.Extended.dstxPortalAEContact.vwPortalAEContactRow vdrPortalAEContact,ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set by the transfer step, then set again by the outcome of the save.
            Boolean blnFound = true;
            clsDALAEContact objDALAEContact = new clsDALAEContact();
            clsAEContact objBLLAEContact = new clsAEContact();
            clsConnection objBLLConnection = new clsConnection();
            // An empty working table. It is filled from the database for an existing contact, or
            // used only as a schema source for a new one.
            DORVAVO.Datasets.Standard.dstAEContact.tblAEContactDataTable dtAEContact = new DORVAVO.Datasets.Standard.dstAEContact.tblAEContactDataTable();
            DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow drAEContact;
            // Filled by clsConnection.GetConnectionString before the connection is built.
            String strConnection = "";
            // Declared outside the try block so that both catch blocks can roll it back. It stays
            // null if the failure happens before BeginTransaction.
            SqlTransaction trnTransaction = null;
            Int32 intRowsAffected = 0;
            // Holds the key of the existing contact when the update path is taken.
            Int32 intPKAEContact = 0;

            try
            {

                //need a new connection and transaction
                objBLLConnection.GetConnectionString(ref strConnection);
                // A new connection is made for this save, separate from any connection the caller
                // holds.
                SqlConnection cnnConnection = new SqlConnection(strConnection);
                SqlCommand cmdCommand = cnnConnection.CreateCommand();

                // The connection must be open before BeginTransaction can be called on it.
                cnnConnection.Open();

                trnTransaction = cnnConnection.BeginTransaction();

                // Attaches the transaction to a command object built from the same connection.
                cmdCommand.Transaction = trnTransaction;




                // The portal row's AEContact key decides the path. Example: 42 loads contact 42
                // and overwrites its copied columns, while 0 or a negative value builds a new row.
                if (vdrPortalAEContact.lngPKAEContact > 0)
                {
                    //Get Existing Row
                    intPKAEContact = vdrPortalAEContact.lngPKAEContact;
                    // Fills dtAEContact with the row for that key. This read is made through
                    // clsAEContact outside the new transaction.
                    objBLLAEContact.GetAEContactRow(intPKAEContact, ref dtAEContact);
                    // Takes the first row of the filled table. If the lookup leaves the table
                    // empty, this indexing throws, and the catch rolls back and rethrows.
                    drAEContact = (DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow)dtAEContact.Rows[0];
                    blnFound = TransferPortalAEContactToAEContact(ref vdrPortalAEContact, ref drAEContact);
                }
                else
                {
                    // NewRow gives a row with the AEContact schema that has not been added to
                    // dtAEContact.Rows.
                    drAEContact = (DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow)dtAEContact.NewRow();
                    //Set default values
                    SetDefaultsForNewAEContact(ref drAEContact);
                    // Runs after the defaults step, so any copied column overrides a default set
                    // for the same column.
                    blnFound = TransferPortalAEContactToAEContact(ref vdrPortalAEContact, ref drAEContact);

                }

                // The save is attempted only when the transfer reported success.
                if (blnFound)
                {
                    // The connection and transaction are passed by ref, so the insert or update
                    // runs inside trnTransaction.
                    if (!objBLLAEContact.SaveRow(drAEContact, ref intRowsAffected, ref rlsBLLMessage,ref cnnConnection,ref trnTransaction)) 
                    { 
                        // When SaveRow returns false, for example after failed validation, nothing
                        // written in this transaction is kept. Any messages stay in rlsBLLMessage
                        // for the caller.
                        trnTransaction.Rollback(); 
                        blnFound = false; 
                    } 
                    else 
                    { 
                        // Changes become permanent only here, after SaveRow has succeeded.
                        trnTransaction.Commit(); 
                        blnFound = true; 
                    }
                }


                // Closed on the normal path, after the transaction has been committed or rolled
                // back.
                cnnConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException SQLExcep)
            {
                // Undoes any partial writes before the exception reaches the caller.
                if (trnTransaction != null) trnTransaction.Rollback();
                blnFound = false;
                throw (SQLExcep);
            }
            catch (Exception Excep)
            {
                // The same rollback applies to non-SQL failures, such as the Rows[0] lookup or
                // errors raised by a data layer type.
                if (trnTransaction != null) trnTransaction.Rollback();
                blnFound = false;
                throw (Excep);
            }
            finally
            {
            }

            // Returns true only after a commit. Returns false after a rollback caused by a failed
            // save.
            return blnFound;
        }
        //--------------------------------------------------------------------------------------------- 
        //    Procedure   : SetDefaultsForNewAEContact 
        // 
        //    Description : Set any Defaults for New AEContact 
        // 
        // 
        //    Arguments   : (input)     AEContact dataset 
        // 
        //--------------------------------------------------------------------------------------------- 
        public Boolean SetDefaultsForNewAEContact(ref DORVAVO.Datasets.Standard.dstAEContact.tblAEContactRow rdrAEContact)
        {
            // Always returns true, since the try block performs no work.
            Boolean blnFound = true; 
     
            // New-row defaults belong inside this block. They are applied before the portal
            // columns are copied, so only columns the transfer does not copy keep their defaults.
            try 
            { 
                //Put any defaulting for new rows here 
            } 
            catch (System.Data.SqlClient.SqlException SQLExcep) 
            { 
                throw (SQLExcep); 
            } 
            catch (Exception Excep) 
            { 
                throw (Excep); 
            } 
     
            // A row passed in comes back unchanged.
            return blnFound; 
        }

    }
} 
