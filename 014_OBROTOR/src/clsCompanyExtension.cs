/*
 * Business layer for company extension rows: each public method makes a fresh
 * clsDALCompanyExtension, forwards to one DAL call and returns its bool result. Inserts and
 * updates first run clsCompanyExtensionValidate and return false without touching the DAL when it
 * rejects the row, while SaveRow picks insert or update from the primary key with no validation.
 * Overloads taking rcnn and rtrn hand the caller's connection and transaction on, and nothing here
 * commits or rolls back. Every catch block rethrows, so failures reach callers as exceptions
 * rather than as false.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Standard.dstCompanyExtensionTableAdapters;
using QUAVOLIX.Datasets.Standard.dstCompanyTableAdapters;
/// <summary>
///         Summary description for clsCompanyExtension
/// </summary>
namespace OBROTOR
{
    /// <summary>
    /// Holds no fields, so instances are interchangeable and calls need no set order;
    /// CreateCompanyExtensionDefaultRow even creates its own instance per call.
    /// </summary>
    public class clsCompanyExtension
    {

        /// <summary>
        /// Builds and inserts the default extension row for company vintPKCompany inside the
        /// caller's transaction and returns the insert's result; the key of the new row stays in a
        /// local and is not handed back.
        /// </summary>
        public bool CreateCompanyExtensionDefaultRow(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref  SqlTransaction rtrnCompany)
        {
            bool lblnResult = true;
            // A second instance of this stateless class; calling InsertRow on it behaves the same
            // as calling it on this instance.
            clsCompanyExtension lclsCompanyExtension = new clsCompanyExtension();
            // The table supplies only the schema for NewRow; the new row is never added to
            // ldtCompanyExtension.Rows, so it stays detached when it is passed to InsertRow.
            dstCompanyExtension.tblCompanyExtensionDataTable ldtCompanyExtension = new dstCompanyExtension.tblCompanyExtensionDataTable();
            dstCompanyExtension.tblCompanyExtensionRow ldrCompanyExtension;
            // Receives whatever key the DAL reports for the inserted row, and it is discarded when
            // the method returns.
            int lintPKRowJustInserted = 0;
            try
            {
                //Add a new blank row
                ldrCompanyExtension = (dstCompanyExtension.tblCompanyExtensionRow)ldtCompanyExtension.NewRow();
                //Set values required to create specific default row 
                ldrCompanyExtension.lngFKCompany = vintPKCompany;
                // Only the company key, lngCostings and the two flags are set; every other column
                // keeps what NewRow gives it, which is the column default or DBNull.
                ldrCompanyExtension.lngCostings = 0;
                ldrCompanyExtension.blnShowRetainedHolidayPay = false;
                ldrCompanyExtension.blnBACSListDates = false;

                //Save default row
                lblnResult = lclsCompanyExtension.InsertRow(ldrCompanyExtension, ref lintPKRowJustInserted, ref rlsBLLMessage, ref  rcnn, ref  rtrnCompany);
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            finally
            {

            }
            // Carries the InsertRow result, which is false when the validator rejects these
            // defaults, and in that case its reasons are in rlsBLLMessage.
            return lblnResult;
        }


        /// <summary>
        /// Loads the row whose primary key is vintPK into the caller's table; the table is passed
        /// by ref, so whatever table the DAL leaves in the variable is what the caller sees.
        /// </summary>
        public bool GetCompanyExtensionRow(int vintPK, ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            //Call DAL 
            try
            {
                lblnResult = lclsDALCompanyExtension.SelectRow(vintPK, ref rdtCompanyExtension);
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// The same pattern as GetCompanyExtensionRow but with no key, so which rows come back is
        /// decided entirely inside SelectRows.
        /// </summary>
        public bool GetCompanyExtensionRows(ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            //Call DAL 
            try
            {
                lblnResult = lclsDALCompanyExtension.SelectRows(ref rdtCompanyExtension);
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// Deletes by primary key; the result is DeleteRow's own flag, so how a missing key is
        /// reported depends on the DAL.
        /// </summary>
        public bool DeleteCompanyExtensionRow(int vintPK)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            //Call DAL 
            try
            {
                lblnResult = lclsDALCompanyExtension.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// Passes no key or filter, so the scope of the delete is set entirely inside DeleteRows,
        /// and it takes no connection or transaction from the caller.
        /// </summary>
        public bool DeleteCompanyExtensionRows()
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            //Call DAL 
            try
            {
                lblnResult = lclsDALCompanyExtension.DeleteRows();
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }


        /// <summary>
        /// Validate-then-insert on the DAL's own connection: a rejected row returns false with its
        /// reasons in rlsBLLMessage and never reaches the DAL, so rintPKRowJustInserted keeps its
        /// incoming value.
        /// </summary>
        public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            clsCompanyExtensionValidate lclsCompanyExtensionValidate = new clsCompanyExtensionValidate();
            //Validate
            try
            {
                //Validate
                if (lclsCompanyExtensionValidate.ValidateCompanyExtension(vdrCompanyExtension, ref rlsBLLMessage))
                {
                    // Only reached once validation passes; rintPKRowJustInserted goes to the DAL
                    // by ref, so any key it writes goes straight back to the caller.
                    lblnResult = lclsDALCompanyExtension.InsertRow(vdrCompanyExtension, ref rintPKRowJustInserted);
                }
                else
                {
                    //Return false
                    lblnResult = false;
                }
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// Twin of the InsertRow above with the same validation gate, but the DAL insert runs on
        /// rcnn and rtrn, so it joins whatever work the caller already has open; committing or
        /// rolling back stays with the caller.
        /// </summary>
        public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            clsCompanyExtensionValidate lclsCompanyExtensionValidate = new clsCompanyExtensionValidate();
            //Validate
            try
            {
                //Validate
                if (lclsCompanyExtensionValidate.ValidateCompanyExtension(vdrCompanyExtension, ref rlsBLLMessage))
                {
                    // rcnn and rtrn are passed by ref, so if the DAL reassigns either one, the
                    // caller's variables change too.
                    lblnResult = lclsDALCompanyExtension.InsertRow(vdrCompanyExtension, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //Return false
                    lblnResult = false;
                }
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// Validate-then-update on the DAL's own connection; a rejected row is never sent to the
        /// DAL and the method returns false.
        /// </summary>
        public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            clsCompanyExtensionValidate lclsCompanyExtensionValidate = new clsCompanyExtensionValidate();
            //Validate
            try
            {
                //Validate
                if (lclsCompanyExtensionValidate.ValidateCompanyExtension(vdrCompanyExtension, ref rlsBLLMessage))
                {
                    // The DAL's flag is returned as is, so a false from this branch means the DAL
                    // reported failure, not that validation failed.
                    lblnResult = lclsDALCompanyExtension.UpdateRow(vdrCompanyExtension);
                }
                else
                {
                    //Return false
                    lblnResult = false;
                }
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// Same as the UpdateRow above, except that the update runs on the caller's connection and
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            clsCompanyExtensionValidate lclsCompanyExtensionValidate = new clsCompanyExtensionValidate();
            //Validate
            try
            {
                //Validate
                if (lclsCompanyExtensionValidate.ValidateCompanyExtension(vdrCompanyExtension, ref rlsBLLMessage))
                {
                    lblnResult = lclsDALCompanyExtension.UpdateRow(vdrCompanyExtension, ref rcnn, ref rtrn);
                }
                else
                {
                    //Return false
                    lblnResult = false;
                }
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// Chooses update or insert from the row's primary key and goes straight to the DAL; unlike
        /// InsertRow and UpdateRow it calls no validator, so rlsBLLMessage is accepted but left
        /// untouched.
        /// </summary>
        public bool SaveRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            //Update
            try
            {
                // Any positive key means an existing row, so a key of 12 goes to UpdateRow, while
                // 0 or a negative key goes to InsertRow.
                if (vdrCompanyExtension.lngPKCompanyExtension > 0)
                {
                    lblnResult = lclsDALCompanyExtension.UpdateRow(vdrCompanyExtension);
                }
                else
                {
                    // Only this branch passes rintPKRowJustInserted on, so after an update it
                    // keeps the value the caller supplied.
                    lblnResult = lclsDALCompanyExtension.InsertRow(vdrCompanyExtension, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// SaveRow on the caller's connection and transaction; the key test and the absence of
        /// validation match the overload above.
        /// </summary>
        public bool SaveRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            //Update
            try
            {
                // Same rule as the first SaveRow: a key of 12 updates inside rtrn, and a key of 0
                // inserts inside rtrn.
                if (vdrCompanyExtension.lngPKCompanyExtension > 0)
                {
                    lblnResult = lclsDALCompanyExtension.UpdateRow(vdrCompanyExtension, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnResult = lclsDALCompanyExtension.InsertRow(vdrCompanyExtension, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }


        /// <summary>
        /// Fills the caller's table with the extension rows whose company foreign key equals
        /// vintFK, which is the key CreateCompanyExtensionDefaultRow writes into lngFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            //Call DAL 
            try
            {
                lblnResult = lclsDALCompanyExtension.SelectByFKCompany(vintFK, ref rdtCompanyExtension);
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }

        /// <summary>
        /// Takes no connection or transaction, so unlike the rcnn and rtrn overloads it cannot join
        /// work the caller has open.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            //Output
            bool lblnResult = true;
            //Local default variables
            clsDALCompanyExtension lclsDALCompanyExtension = new clsDALCompanyExtension();
            //Call DAL 
            try
            {
                // Returns DeleteByFKCompany's flag as is, so whether deleting zero rows counts as
                // success is decided there.
                lblnResult = lclsDALCompanyExtension.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            catch (Exception ex)
            {
                //Return false
                lblnResult = false;
                //Log exception
                throw ex;
            }
            return lblnResult;
        }
    }
}
