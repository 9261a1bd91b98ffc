using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended.dstxPortalAEContactTableAdapters;
using QUAVOLIX.Datasets.Standard.dstAEContactTableAdapters;
using QUAVOLIX.Datasets.Standard.dstDataEntryTMPTableAdapters;
using QUAVOLIX.Datasets.Extended;
using DraleRix.Portal;

namespace OBROTOR
{
    #region Custom Class
    /// <summary>
    /// Business layer class for portal auto-enrolment contact rows. It copies them into the
    /// AEContact table inside a transaction and reads them back from the portal view.
    /// </summary>
    public class clsPortalAEContact
    {
        #region Public Functions/Methods
        /// <summary>
        /// This function gets the row of a portal AEContact in the database 
        /// identified by its unique integer primary key.
        /// </summary>
        /// <param name="vintPK">The integer primary key by which the 
        /// portal AEContact row is to be identified.</param>
        /// <param name="rdtPortalAEContact">The datatable of a 
        /// portal AEContact row identified by its unique primary key.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of the portal AEContact is successful.</returns>
        public bool GetPortalAEContactRow(int vintPK, ref dstxPortalAEContact.vwPortalAEContactDataTable rdtPortalAEContact)
        {
            bool blnSuccess = true;
            clsDALPortalAEContact objDALAEContact = new clsDALPortalAEContact();

            try
            {
                // Returns the data layer's result for a single portal AEContact view row selected
                // by local key.
                blnSuccess = objDALAEContact.SelectRow(vintPK, ref rdtPortalAEContact);
            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                blnSuccess = false;
                throw oErr;
            }
            catch (Exception oErr)
            {
                blnSuccess = false;
                throw oErr;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This function gets the Portal AEContact rows in the database.
        /// </summary>
        /// <param name="rdtPortalAEContact">The datatable of portal AEContacts.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of the portal AEContacts is successful.</returns>
        public bool GetPortalAEContactRows(ref dstxPortalAEContact.vwPortalAEContactDataTable rdtPortalAEContact)
        {
            bool blnSuccess = true;
            clsDALPortalAEContact objDALAEContact = new clsDALPortalAEContact();

            try
            {
                // Fills the table with every portal AEContact row.
                blnSuccess = objDALAEContact.SelectRows(ref rdtPortalAEContact);
            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                blnSuccess = false;
                throw oErr;
            }
            catch (Exception oErr)
            {
                blnSuccess = false;
                throw oErr;
            }

            return blnSuccess;
        }

        /// <summary>
        /// This function transfers the data values of the PortalAEContact data row
        /// to a data row representing a row in the AEContact table.
        /// </summary>
        /// <param name="rdrAEContactPortal">The data row from the vwPortalAEContact 
        /// to be saved to the AEContact table.</param>
        /// <param name="rdrAEContact">The data row which represents a row in 
        /// the AEContact table to save the PortalAEContact to.</param>
        /// <returns>A boolean value indicating whether or not the transfer 
        /// of data of rows was successful.</returns>
        public bool TransferPortalAEContactToAEContact(ref dstxPortalAEContact.vwPortalAEContactRow rdrAEContactPortal, ref dstAEContact.tblAEContactRow rdrAEContact)
        {
            // Each column is tested on the portal row. A column null on the portal row is set to
            // 0 or an empty string on the destination. Columns that hold a value on the portal
            // row are copied to the destination.
            bool blnSuccess = true;

            try
            {
                if (rdrAEContactPortal.IsNull("lngFKLUTitle")) { rdrAEContact.lngFKLUTitle = 0; } else { rdrAEContact.lngFKLUTitle = rdrAEContactPortal.lngFKLUTitle; }
                if (rdrAEContactPortal.IsNull("lngContactType")) { rdrAEContact.lngContactType = 0; } else { rdrAEContact.lngContactType = rdrAEContactPortal.lngContactType; }
                // Text columns use an empty string when the portal column is null.
                if (rdrAEContactPortal.IsNull("strSurname")) { rdrAEContact.strSurname = ""; } else { rdrAEContact.strSurname = rdrAEContactPortal.strSurname; }
                if (rdrAEContactPortal.IsNull("strForename")) { rdrAEContact.strForename = ""; } else { rdrAEContact.strForename = rdrAEContactPortal.strForename; }
                if (rdrAEContactPortal.IsNull("strEmail")) { rdrAEContact.strEmail = ""; } else { rdrAEContact.strEmail = rdrAEContactPortal.strEmail; }
                if (rdrAEContactPortal.IsNull("strTelephoneNumber")) { rdrAEContact.strTelephoneNumber = ""; } else { rdrAEContact.strTelephoneNumber = rdrAEContactPortal.strTelephoneNumber; }

                if (rdrAEContactPortal.IsNull("strCompanyName")) { rdrAEContact.strCompanyName = ""; } else { rdrAEContact.strCompanyName = rdrAEContactPortal.strCompanyName; }
                if (rdrAEContactPortal.IsNull("strAddress1")) { rdrAEContact.strAddress1 = ""; } else { rdrAEContact.strAddress1 = rdrAEContactPortal.strAddress1; }
                if (rdrAEContactPortal.IsNull("strAddress2")) { rdrAEContact.strAddress2 = ""; } else { rdrAEContact.strAddress2 = rdrAEContactPortal.strAddress2; }
                if (rdrAEContactPortal.IsNull("strAddress3")) { rdrAEContact.strAddress3 = ""; } else { rdrAEContact.strAddress3 = rdrAEContactPortal.strAddress3; }
                if (rdrAEContactPortal.IsNull("strAddress4")) { rdrAEContact.strAddress4 = ""; } else { rdrAEContact.strAddress4 = rdrAEContactPortal.strAddress4; }
                if (rdrAEContactPortal.IsNull("strPostcode")) { rdrAEContact.strPostcode = ""; } else { rdrAEContact.strPostcode = rdrAEContactPortal.strPostcode; }
                if (rdrAEContactPortal.IsNull("strCountry")) { rdrAEContact.strCountry = ""; } else { rdrAEContact.strCountry = rdrAEContactPortal.strCountry; }

                // The company key, the web key and the portal row status follow the same rule. A
                // null portal column gives 0 on the destination.
                if (rdrAEContactPortal.IsNull("lngFKCompany")) { rdrAEContact.lngFKCompany = 0; } else { rdrAEContact.lngFKCompany = rdrAEContactPortal.lngFKCompany; }
                if (rdrAEContactPortal.IsNull("lngWPKAEContact")) { rdrAEContact.lngWPKAEContact = 0; } else { rdrAEContact.lngWPKAEContact = rdrAEContactPortal.lngWPKAEContact; }
                if (rdrAEContactPortal.IsNull("lngenmPortalRowStatus")) { rdrAEContact.lngenmPortalRowStatus = 0; } else { rdrAEContact.lngenmPortalRowStatus = rdrAEContactPortal.lngenmPortalRowStatus; }

            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                blnSuccess = false;
                throw oErr;
            }
            catch (Exception oErr)
            {
                blnSuccess = false;
                throw oErr;
            }
            return blnSuccess;
        }
        #endregion

        #region Business Logic Layer Methods/Functions
        /// <summary>
        /// This function saves the Portal AEContact to the AEContact table in the database
        /// </summary>
        /// <param name="vdrPortalAEContact">The data row from the vwPortalAEContact 
        /// view containing the details to be saved to the AEContact 
        /// table.</param>
        /// <param name="rlsBLLMessage">A list of business logic layer messages generated during the save process of the row.</param>
        /// <returns>A boolean value indicating whether or not the save is performed successfully.</returns>
        public bool SavePortalAEContact(dstxPortalAEContact.vwPortalAEContactRow vdrPortalAEContact, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Each call opens its own connection and transaction. The AEContact row is committed
            // only when SaveRow succeeds.
            bool blnSuccess = true;

            clsDALAEContact objDALAEContact = new clsDALAEContact();
            clsAEContact objAEContact = new clsAEContact();
            clsConnection objConnection = new clsConnection();

            dstAEContact.tblAEContactDataTable dtAEContact = new dstAEContact.tblAEContactDataTable();
            dstAEContact.tblAEContactRow drAEContact;

            string strConnectionString = "";
            System.Data.SqlClient.SqlTransaction objSQLTransaction = null;

            int lngCount = 0;
            int lngPKAEContact = 0;

            try
            {
                objConnection.GetConnectionString(ref strConnectionString);

                System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectionString);
                System.Data.SqlClient.SqlCommand objSQLCommand = objSQLConnection.CreateCommand();
                objSQLConnection.Open();

                objSQLTransaction = objSQLConnection.BeginTransaction();
                objSQLCommand.Transaction = objSQLTransaction;

                // A positive AEContact key on the view row means the existing AEContact row is
                // edited. Zero or a negative key means a new one is created.
                if (vdrPortalAEContact.lngPKAEContact > 0) //edit
                {
                    lngPKAEContact = vdrPortalAEContact.lngPKAEContact;

                    //GET THE AECONTACT ROW TO EDIT
                    objAEContact.GetAEContactRow(lngPKAEContact, ref dtAEContact);
                    // Only the first fetched row is used, so the key is expected to match one
                    // record.
                    drAEContact = dtAEContact.Rows[0] as dstAEContact.tblAEContactRow;
                    blnSuccess = TransferPortalAEContactToAEContact(ref vdrPortalAEContact, ref drAEContact);
                }
                else //add
                {
                    drAEContact = (dstAEContact.tblAEContactRow)dtAEContact.NewRow();

                    // Defaults are applied before the transfer, which then sets the columns from
                    // the portal row.
                    SetDefaultsForNewAEContact(ref drAEContact);
                    blnSuccess = TransferPortalAEContactToAEContact(ref vdrPortalAEContact, ref drAEContact);
                }
                // When the transfer reports false, nothing is saved and nothing is committed.
                if (blnSuccess)
                {
                    // SaveRow receives this connection and transaction so the write can be
                    // committed or rolled back here.
                    if (objAEContact.SaveRow(drAEContact, ref lngCount, ref rlsBLLMessage, ref objSQLConnection, ref objSQLTransaction))
                    {
                        objSQLTransaction.Commit();
                        blnSuccess = true;
                    }
                    else
                    {
                        objSQLTransaction.Rollback();
                        blnSuccess = false;
                    }
                }
                objSQLConnection.Close();

            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                // Exceptions roll back the open transaction and are rethrown to the caller.
                if (objSQLTransaction != null) objSQLTransaction.Rollback();
                blnSuccess = false;
                throw oErr;
            }
            catch (Exception oErr)
            {
                if (objSQLTransaction != null) objSQLTransaction.Rollback();
                blnSuccess = false;
                throw oErr;
            }
            finally
            {
            }
            return blnSuccess;
        }

        /// <summary>
        /// This function sets the default values of the AEContact data row for
        /// those columns in the database that does not allow nulls.
        /// </summary>
        /// <param name="rdrAEContact">The data row of the AEContact to set the 
        /// default values for.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// defaults for the data row has been set properly.</returns>
        public bool SetDefaultsForNewAEContact(ref dstAEContact.tblAEContactRow rdrAEContact)
        {
            // Always returns true, and the row is left as it was created.
            bool blnSuccess = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException oErr)
            {
                throw oErr;
            }
            catch (Exception oErr)
            {
                throw oErr;
            }
            return blnSuccess;
        }
        #endregion
    }
    #endregion
}
