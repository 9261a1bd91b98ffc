using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using GalneRen.Portal;

namespace BRASAVEL
{
    #region Custom Class
    /// <summary>
    /// Business layer class for portal PayNI rows. It saves them into the PayNI table inside a
    /// transaction and reads them back from the portal view.
    /// </summary>
    public class clsPortalPayNI
    {
        #region Business Logic Layer Methods/Functions
        /// <summary>
        /// This function transfers the data values of the PortalPayNI data row to
        /// a data row representing a row in the PayNI table.
        /// </summary>
        /// <param name="rdrPayNIPortal">The data row from the vwPortalPayNI 
        /// to be saved to the PayNI table.</param>
        /// <param name="rdrPayNI">The data row which represents a row in 
        /// the PayNI table to save the PortalPayNI to.</param>
        /// <returns>A boolean value indicating whether or not the transfer 
        /// of data of rows was successful.</returns>
        public bool TransferPortalPayNIToPayNI(ref dstxPortalPayNI.vwPortalPayNIRow rdrPayNIPortal, ref dstPayNI.tblPayNIRow rdrPayNI)
        {
            // Always returns true, and the PayNI row is not changed by this method.
            bool blnSuccess = true;

            try
            {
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
        /// This function saves the Portal PayNI to the PayNI table in the database
        /// </summary>
        /// <param name="vdrPortalPayNI">The data row from the vwPortalPayNI 
        /// view containing the details to be saved to the PayNI 
        /// table.</param>
        /// <param name="rlsBLLMessage">A list of business logic layer messages generated during the save process of the row.</param>
        /// <returns>A boolean value indicating whether or not the save is performed successfully.</returns>
        public bool SavePortalPayNI(dstxPortalPayNI.vwPortalPayNIRow vdrPortalPayNI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Each call opens its own connection and transaction. The PayNI row is committed only
            // when SaveRow succeeds.
            bool blnSuccess = true;

            clsDALPayNI objDALPayNI = new clsDALPayNI();
            clsPayNI objPayNI = new clsPayNI();
            clsConnection objConnection = new clsConnection();

            dstPayNI.tblPayNIDataTable dtPayNI = new dstPayNI.tblPayNIDataTable();
            dstPayNI.tblPayNIRow drPayNI;

            string strConnectionString = "";
            System.Data.SqlClient.SqlTransaction objSQLTransaction = null;

            int lngCount = 0;
            int lngPKPayNI = 0;

            try
            {
                objConnection.GetConnectionString(ref strConnectionString);

                System.Data.SqlClient.SqlConnection objSQLConnection = new System.Data.SqlClient.SqlConnection(strConnectionString);
                System.Data.SqlClient.SqlCommand objSQLCommand = objSQLConnection.CreateCommand();
                objSQLConnection.Open();

                objSQLTransaction = objSQLConnection.BeginTransaction();
                objSQLCommand.Transaction = objSQLTransaction;

                // A positive PayNI key on the view row means the existing PayNI row is edited.
                // Zero or a negative key means a new one is created.
                if (vdrPortalPayNI.lngPKPayNI > 0) //edit
                {
                    lngPKPayNI = vdrPortalPayNI.lngPKPayNI;

                    //GET THE PAYNI ROW TO EDIT
                    objPayNI.GetPayNIRow(lngPKPayNI, ref dtPayNI);
                    // Only the first fetched row is used, so the key is expected to match one
                    // record.
                    drPayNI = dtPayNI.Rows[0] as dstPayNI.tblPayNIRow;
                    // Transfer runs on both paths. Its result decides whether a save is attempted
                    // at all.
                    blnSuccess = TransferPortalPayNIToPayNI(ref vdrPortalPayNI, ref drPayNI);
                }
                else //add
                {
                    drPayNI = (dstPayNI.tblPayNIRow)dtPayNI.NewRow();

                    // Defaults are applied before the transfer so that values copied from the
                    // portal row take priority.
                    SetDefaultsForNewPayNI(ref drPayNI);
                    blnSuccess = TransferPortalPayNIToPayNI(ref vdrPortalPayNI, ref drPayNI);
                }
                // When the transfer reports false, nothing is saved and nothing is committed.
                if (blnSuccess)
                {
                    // SaveRow receives this connection and transaction so the write can be
                    // committed or rolled back here.
                    if (objPayNI.SaveRow(drPayNI, ref lngCount, ref rlsBLLMessage, ref objSQLConnection, ref objSQLTransaction))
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
        /// This function sets the default values of the PayNI data row for
        /// those columns in the database that does not allow nulls.
        /// </summary>
        /// <param name="rdrPayNI">The data row of the PayNI to set the 
        /// default values for.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// defaults for the data row has been set properly.</returns>
        public bool SetDefaultsForNewPayNI(ref dstPayNI.tblPayNIRow rdrPayNI)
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

        #region WebAPI Functions/Methods

        /// <summary>
        /// This function gets the row of a portal PayNIs in the database 
        /// identified by its unique integer primary key.
        /// </summary>
        /// <param name="vintPK">The integer primary key by which the 
        /// portal PayNI row is to be identified.</param>
        /// <param name="rdtPortalPayNI">The datatable of a 
        /// PortalPayNI row identified by its unique primary key.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of the PayNI is successful.</returns>
        public bool GetPortalPayNIRow(int vintPK, ref dstxPortalPayNI.vwPortalPayNIDataTable rdtPortalPayNI)
        {
            bool blnSuccess = true;
            clsDALPortalPayNI objDALPayNI = new clsDALPortalPayNI();

            try
            {
                // Returns the data layer's result for a single portal PayNI view row selected by
                // local key.
                blnSuccess = objDALPayNI.SelectRow(vintPK, ref rdtPortalPayNI);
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
        /// This function gets the rows of the portal PayNIs in the database related 
        /// to the Pay record in the database with its unique integer primary key.
        /// </summary>
        /// <param name="vintFK">The integer primary key of the Pay in the database by which 
        /// the PortalPayNI row is to be identified.</param>
        /// <param name="rdtPortalPayNI">The datatable of a 
        /// PortalPayNI row in relation to the Pay identified by its unique 
        /// primary key.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of the PayNI is successful.</returns>
        public bool GetPortalPayNIRowByPay(int vintFK, ref dstxPortalPayNI.vwPortalPayNIDataTable rdtPortalPayNI)
        {
            bool blnSuccess = true;
            clsDALPortalPayNI objDALPayNI = new clsDALPortalPayNI();

            try
            {
                // This selects by the Pay foreign key, so more than one PayNI row can come back.
                blnSuccess = objDALPayNI.SelectRowByPay(vintFK, ref rdtPortalPayNI);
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
        /// This function gets the PortalPayNI rows in the database.
        /// </summary>
        /// <param name="rdtPortalPayNI">The datatable of PortalPayNI.</param>
        /// <returns>A boolean value indicating whether or not the 
        /// select of data of the PortalPayNI rows is successful.</returns>
        public bool GetPortalPayNIRows(ref dstxPortalPayNI.vwPortalPayNIDataTable rdtPortalPayNI)
        {
            bool blnSuccess = true;
            clsDALPortalPayNI objDALPayNI = new clsDALPortalPayNI();

            try
            {
                // Fills the table with every portal PayNI row.
                blnSuccess = objDALPayNI.SelectRows(ref rdtPortalPayNI);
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

    }
    #endregion
}
