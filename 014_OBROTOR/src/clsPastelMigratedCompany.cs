using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Transactions;
using GalneRen;

namespace BRASAVEL
{
    /// <summary>
    /// Business Logic Layer
    /// </summary>
    public class clsPastelMigratedCompany
    {
        #region Public Methods

        /// <summary>
        /// Gets an updated dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable
        /// by calling GetPastelMigratedCompanyForUniqueCompanyCriteria 
        /// in the Data Access Layer
        /// </summary>
        /// <param name="vstrCompanyName">vstrCompanyName</param>
        /// <param name="vstrAccountsOfficeRef">vstrAccountsOfficeRef</param>
        /// <param name="vstrTaxDistrictNo">vstrTaxDistrictNo</param>
        /// <param name="vstrPAYESchemeRef">vstrPAYESchemeRef</param>
        /// <param name="rdtPastelMigratedCompany">Reference typed dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetPastelMigratedCompanyForUniqueCompanyCriteria(
            String vstrCompanyName,
            String vstrAccountsOfficeRef,
            String vstrTaxDistrictNo,
            String vstrPAYESchemeRef,
            ref dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable rdtPastelMigratedCompany)
        {

            Boolean blnRetVal = true;
            // A new data-layer object is created on each call, so no state is shared between calls
            // or between instances of this class.
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();

            try
            {
                // All four criteria are passed on unchanged, so the data layer alone decides how
                // they identify a company. The table is passed by reference and may come back
                // filled or replaced.
                blnRetVal = objPastelMigratedCompany.SelectPastelMigratedCompanyForUniqueCompanyCriteria(
                    vstrCompanyName,
                    vstrAccountsOfficeRef,
                    vstrTaxDistrictNo,
                    vstrPAYESchemeRef,
                    ref rdtPastelMigratedCompany);
            }
            catch (SqlException SQLError)
            {
                // Setting false has no effect on the result, because the throw that follows leaves
                // the method before the return. Callers see database errors only as exceptions,
                // never as a false return value.
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                // Every other exception is also passed on to the caller. A false return therefore
                // only ever comes from the data layer's own result.
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//GetPastelMigratedCompanyForUniqueCompanyCriteria

        /// <summary>
        /// Gets an updated dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable
        /// by calling SelectRow in the Data Access Layer
        /// </summary>
        /// <param name="vintPK">Primary Key</param>
        /// <param name="rdtPastelMigratedCompany">dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetPastelMigratedCompanyRow(
        int vintPK,
        ref dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable rdtPastelMigratedCompany)
        {
            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();

            try
            {
                // The table is passed by reference and receives whatever row the data layer
                // selects for this key. The boolean result comes from the data layer as it is.
                blnRetVal = objPastelMigratedCompany.SelectRow(
                vintPK,
                ref rdtPastelMigratedCompany);
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//GetPastelMigratedCompanyRow

        /// <summary>
        /// Gets an updated dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable
        /// by calling SelectRows in the Data Access Layer
        /// </summary>
        /// <param name="rdtPastelMigratedCompany">dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetPastelMigratedCompanyRows(
        ref dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable rdtPastelMigratedCompany)
        {
            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();

            try
            {
                // No filter is given, so the table receives every row the data layer's SelectRows
                // returns.
                blnRetVal = objPastelMigratedCompany.SelectRows(
                ref rdtPastelMigratedCompany);
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//GetPastelMigratedCompanyRows

        /// <summary>
        /// Call DeleteRow in the DataAccessLayer
        /// </summary>
        /// <param name="vintPK">Primary Key</param>
        /// <returns>Boolean</returns>
        public Boolean DeletePastelMigratedCompanyRow(
        int vintPK)
        {
            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();

            try
            {
                // Whether a missing key gives false or true is decided by the data layer's
                // DeleteRow. This method adds no check of its own.
                blnRetVal = objPastelMigratedCompany.DeleteRow(
                vintPK);
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//DeletePastelMigratedCompanyRow

        /// <summary>
        /// Call DeleteRows in the DataAccessLayer
        /// </summary>
        /// <returns>Boolean</returns>
        public Boolean DeletePastelMigratedCompanyRows()
        {
            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();

            try
            {
                // This call takes no key or filter, so it removes every row that the data layer's
                // DeleteRows covers.
                blnRetVal = objPastelMigratedCompany.DeleteRows();
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//DeletePastelMigratedCompanyRows

        /// <summary>
        /// Call InsertRow in the DataAccessLayer
        /// </summary>
        /// <param name="vdrPastelMigratedCompany">dstPastelMigratedCompany.tblPastelMigratedCompanyRow with values to insert</param>
        /// <param name="rintPKRowJustInserted">Int containing the primary key of the row just inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage - the collection of messages returned from the BLL</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(
        dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany,
        ref int rintPKRowJustInserted,
        ref List<clsBLLMessage> rlsBLLMessage)
        {

            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();
            clsPastelMigratedCompanyValidate objValidate = new clsPastelMigratedCompanyValidate();

            try
            {
                //Test the validity of the data
                if (objValidate.ValidatePastelMigratedCompany(vdrPastelMigratedCompany, ref rlsBLLMessage))
                {
                    blnRetVal = objPastelMigratedCompany.InsertRow(
                    vdrPastelMigratedCompany,
                    ref rintPKRowJustInserted);
                }
                else
                {
                    // The data layer is not called here, so rintPKRowJustInserted keeps whatever
                    // value the caller passed in.
                    blnRetVal = false;
                }
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//InsertRow

        /// <summary>
        /// Call InsertRow in the DataAccessLayer
        /// </summary>
        /// <param name="vdrPastelMigratedCompany">dstPastelMigratedCompany.tblPastelMigratedCompanyRow with values to insert</param>
        /// <param name="rintPKRowJustInserted">Int containing the primary key of the row just inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage - the collection of messages returned from the BLL</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>Boolean</returns>
        public Boolean InsertRow(
        dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany,
        ref int rintPKRowJustInserted,
        ref List<clsBLLMessage> rlsBLLMessage,
        ref SqlConnection rcnn,
        ref SqlTransaction rtrn)
        {

            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();
            clsPastelMigratedCompanyValidate objValidate = new clsPastelMigratedCompanyValidate();

            try
            {
                //Test the validity of the data
                if (objValidate.ValidatePastelMigratedCompany(vdrPastelMigratedCompany, ref rlsBLLMessage))
                {
                    // The connection and transaction are handed on by reference, so the data layer
                    // may use or replace the caller's objects. Commit and rollback stay with the
                    // caller, because this method does neither.
                    blnRetVal = objPastelMigratedCompany.InsertRow(
                    vdrPastelMigratedCompany,
                    ref rintPKRowJustInserted,
                    ref rcnn,
                    ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//InsertRow

        /// <summary>
        /// Call UpdateRow in the DataAccessLayer
        /// </summary>
        /// <param name="vdrPastelMigratedCompany">vdrPastelMigratedCompany with the values to be updated</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage - the collection of messages returned from the BLL</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(
        dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany,
        ref List<clsBLLMessage> rlsBLLMessage)
        {

            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();
            clsPastelMigratedCompanyValidate objValidate = new clsPastelMigratedCompanyValidate();

            try
            {
                //Test the validity of the data
                if (objValidate.ValidatePastelMigratedCompany(vdrPastelMigratedCompany, ref rlsBLLMessage))
                {
                    blnRetVal = objPastelMigratedCompany.UpdateRow(
                    vdrPastelMigratedCompany);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//UpdateRow

        /// <summary>
        /// Call UpdateRow in the DataAccessLayer
        /// </summary>
        /// <param name="vdrPastelMigratedCompany">vdrPastelMigratedCompany with the values to be updated</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage - the collection of messages returned from the BLL</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>Boolean</returns>
        public Boolean UpdateRow(
        dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany,
        ref List<clsBLLMessage> rlsBLLMessage,
        ref SqlConnection rcnn,
        ref SqlTransaction rtrn)
        {

            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();
            clsPastelMigratedCompanyValidate objValidate = new clsPastelMigratedCompanyValidate();

            try
            {
                //Test the validity of the data
                if (objValidate.ValidatePastelMigratedCompany(vdrPastelMigratedCompany, ref rlsBLLMessage))
                {
                    // This method does not commit, roll back or close the shared connection and
                    // transaction.
                    blnRetVal = objPastelMigratedCompany.UpdateRow(
                    vdrPastelMigratedCompany,
                    ref rcnn,
                    ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//UpdateRow

        /// <summary>
        /// Call SaveRow in the DataAccessLayer
        /// </summary>
        /// <param name="vdrPastelMigratedCompany">dstPastelMigratedCompany.tblPastelMigratedCompanyRow with values to update or insert</param>
        /// <param name="rintPKRowJustInserted">Returns the PKID of the row just inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage - the collection of messages returned from the BLL</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(
        dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany,
        ref int rintPKRowJustInserted,
        ref List<clsBLLMessage> rlsBLLMessage)
        {

            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();
            clsPastelMigratedCompanyValidate objValidate = new clsPastelMigratedCompanyValidate();

            try
            {

                //Test the validity of the data
                if (!objValidate.ValidatePastelMigratedCompany(vdrPastelMigratedCompany, ref rlsBLLMessage))
                {
                    blnRetVal = false;
                }
                //If the primary key has been set then do an update
                else if (vdrPastelMigratedCompany.lngPKPastelMigratedCompany > 0)
                {
                    // No connection is given here, so the data layer handles its own connection
                    // and the update is not part of any caller transaction.
                    blnRetVal = objPastelMigratedCompany.UpdateRow(vdrPastelMigratedCompany);
                }
                else
                {
                    // Only this insert branch can set rintPKRowJustInserted. On the update branch
                    // the caller's value is left as it was, so it should not be read as the key of
                    // the saved row.
                    blnRetVal = objPastelMigratedCompany.InsertRow(vdrPastelMigratedCompany, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//SaveRow

        /// <summary>
        /// Call SaveRow in the DataAccessLayer
        /// </summary>
        /// <param name="vdrPastelMigratedCompany">dstPastelMigratedCompany.tblPastelMigratedCompanyRow with values to update or insert</param>
        /// <param name="rintPKRowJustInserted">Returns the PKID of the row just inserted</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage - the collection of messages returned from the BLL</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>Boolean</returns>
        public Boolean SaveRow(
        dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany,
        ref int rintPKRowJustInserted,
        ref List<clsBLLMessage> rlsBLLMessage,
        ref SqlConnection rcnn,
        ref SqlTransaction rtrn)
        {

            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();
            clsPastelMigratedCompanyValidate objValidate = new clsPastelMigratedCompanyValidate();

            try
            {

                //Test the validity of the data
                if (!objValidate.ValidatePastelMigratedCompany(vdrPastelMigratedCompany, ref rlsBLLMessage))
                {
                    blnRetVal = false;
                }
                //If the primary key has been set then do an update
                else if (vdrPastelMigratedCompany.lngPKPastelMigratedCompany > 0)
                {
                    // The caller's connection and transaction are passed straight through by
                    // reference. This method never commits, rolls back or closes them, so the
                    // caller keeps ownership of the transaction's outcome.
                    blnRetVal = objPastelMigratedCompany.UpdateRow(vdrPastelMigratedCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    // rintPKRowJustInserted is only set on this branch. If the surrounding
                    // transaction is later rolled back, the key returned here no longer refers to
                    // a stored row.
                    blnRetVal = objPastelMigratedCompany.InsertRow(vdrPastelMigratedCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;

        }//SaveRow

        /// <summary>
        /// Gets an updated dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable
        /// by calling SelectByFKCompany in the Data Access Layer
        /// </summary>
        /// <param name="vintFK">Foriegn Key</param>
        /// <param name="rdtPastelMigratedCompany">dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable</param>
        /// <returns>Boolean</returns>
        public Boolean GetRowsByFKCompany(
        int vintFK,
        ref dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable rdtPastelMigratedCompany)
        {
            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();

            try
            {
                // Rows are selected by the company foreign key, so one company can yield several
                // rows, and all of them land in the table passed by reference.
                blnRetVal = objPastelMigratedCompany.SelectByFKCompany(
                vintFK,
                ref rdtPastelMigratedCompany);
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//GetRowsByFKCompany

        /// <summary>
        /// Call DeleteByFKCompany in the DataAccessLayer
        /// </summary>
        /// <param name="vintFK">Foriegn Key</param>
        /// <returns>Boolean</returns>
        public Boolean DeleteRowsByFKCompany(
        int vintFK)
        {
            Boolean blnRetVal = true;
            clsDALPastelMigratedCompany objPastelMigratedCompany = new clsDALPastelMigratedCompany();

            try
            {
                // Every row linked to this company key is deleted in a single call. The result
                // from the data layer is returned as it is.
                blnRetVal = objPastelMigratedCompany.DeleteByFKCompany(
                vintFK);
            }
            catch (SqlException SQLError)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw SQLError;
            }
            catch (Exception Error)
            {
                blnRetVal = false;
                // Re throw error so that it can be handled further up
                throw Error;
            }

            return blnRetVal;
        }//DeleteRowsByFKCompany

        #endregion // Public Methods

    }
}
