#region "Version"
// 1 - 0 Dev Genie Generated 20/07/2015 09:59:47

#endregion "Version"
#region "Using Directives"

using System.Data.SqlClient;

using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

#endregion "Using Directives"
#region "Class Definition"

namespace OBROTOR
{
    /// <summary>
    /// The business logic layer for the P35Detail table
    /// </summary>
    public class clsP35Detail
    {
        #region "Methods"

        /// <summary>
        /// Sets the company's year-end declaration answers to their defaults inside the caller's
        /// transaction, rtrnCompany. It reuses the company's first P35Detail row if one is found,
        /// otherwise it builds a new one. The caller commits or rolls back, and any exception is
        /// rethrown to it.
        /// </summary>
        public bool CreateDefaultDeclarationsRow(int vintPKCompany, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            // The method returns SaveRow's result.
            bool blnReturn = true;

            // variables
            clsP35Detail clsP35Detail = new clsP35Detail();
            // This is an empty, local table. Anything loaded into it exists only for this call.
            dstP35Detail.tblP35DetailDataTable dtb1617P35Detail = new dstP35Detail.tblP35DetailDataTable();
            // Holds either the company's loaded row or a new detached row. Which one decides
            // whether SaveRow updates or inserts.
            dstP35Detail.tblP35DetailRow drw1617P35Detail;
            // SaveRow needs a ref key, but the new key is never read here. The caller cannot learn
            // the inserted key from this method.
            int intKeyIgnored = 0;

            // The lookup below takes no connection or transaction, so it runs outside rtrnCompany.
            // Rows written earlier in the same uncommitted transaction may not be visible to it.
            try
            {          
                // load the P35Detail row with default data or create a new one if it does not exits               
                if (clsP35Detail.GetRowsByFKCompany(vintPKCompany, ref dtb1617P35Detail))
                {
                    // Only the first row is used if the company has several. This relies on the
                    // DAL returning false, not true, when no rows match; true with an empty table
                    // would fail here.
                    drw1617P35Detail = dtb1617P35Detail.Rows[0] as dstP35Detail.tblP35DetailRow;
                }
                else
                {
                    // NewRow is never added to the table. Its key keeps the table default, so
                    // SaveRow sends it down the insert path.
                    drw1617P35Detail = dtb1617P35Detail.NewRow() as dstP35Detail.tblP35DetailRow;
                }

                // populate allowed default data
                drw1617P35Detail.lngFKCompany = vintPKCompany;
                // Each of these six answers is forced to false, overwriting any values an existing
                // row already held. Other columns on an existing row are kept.
                drw1617P35Detail.blnP11DDue = false;
                drw1617P35Detail.blnFreeOfTaxPayments = false;
                drw1617P35Detail.blnExpensesorBenefits = false;
                drw1617P35Detail.blnEmpOutOfUK = false;
                drw1617P35Detail.blnEmpPaidtoThirdParty = false;
                drw1617P35Detail.blnServicePayments = false;

                // store 
                blnReturn = clsP35Detail.SaveRow(drw1617P35Detail, ref intKeyIgnored, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;
                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;
                // throw an error
                throw e;
            }
            finally
            {
            }

            // return value
            return blnReturn;
        }

        /// <summary>
        /// Reads one P35Detail row by primary key into the caller's table. Exceptions are rethrown,
        /// not turned into false.
        /// </summary>
        public bool GetP35DetailRow(int vintPK, ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            // create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // Returns the DAL SelectRow result unchanged.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALP35Detail.SelectRow(vintPK, ref rdtP35Detail);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Loads all P35Detail rows for every company into the caller's table.
        /// </summary>
        public bool GetP35DetailRows(ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // There is no company filter; GetRowsByFKCompany is the filtered version.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALP35Detail.SelectRows(ref rdtP35Detail);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Deletes one P35Detail row by key, on the DAL's own connection and outside any caller
        /// transaction.
        /// </summary>
        public bool DeleteP35DetailRow(int vintPK)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // The existing comment says "get", but this is a delete.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALP35Detail.DeleteRow(vintPK);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Deletes every P35Detail row for all companies, with no filter.
        /// </summary>
        public bool DeleteP35DetailRows()
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // Nothing at this layer limits the scope of the delete.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALP35Detail.DeleteRows();
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Validates, then inserts on the DAL's own connection. A validation failure returns false,
        /// leaves the key untouched, and puts any validator messages in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(
            dstP35Detail.tblP35DetailRow vdrP35Detail, 
            ref int rintPKRowJustInserted, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();
            
            // create the instance of the Validate P35Detail class
            clsP35DetailValidate clsP35DetailValidate = new clsP35DetailValidate();

            // The insert runs only after ValidateP35Detail returns true.
            try
            {
                // validate row
                if (clsP35DetailValidate.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    // insert the row
                    blnReturn = clsDALP35Detail.InsertRow(vdrP35Detail, ref rintPKRowJustInserted);
                }
                else
                {
                    // get the error
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Validated insert under the caller's connection and transaction. The caller owns the
        /// commit.
        /// </summary>
        public bool InsertRow(
            dstP35Detail.tblP35DetailRow vdrP35Detail, 
            ref int rintPKRowJustInserted, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // create the instance of the Validate P35Detail class
            clsP35DetailValidate clsP35DetailValidate = new clsP35DetailValidate();

            // Validation does no database work inside rtrn.
            try
            {
                // validate row
                if (clsP35DetailValidate.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    // insert the row
                    blnReturn = clsDALP35Detail.InsertRow(vdrP35Detail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // get the error
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Validates, then updates on the DAL's own connection.
        /// </summary>
        public bool UpdateRow(
            dstP35Detail.tblP35DetailRow vdrP35Detail, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();
            
            // create the instance of the Validate P35Detail class
            clsP35DetailValidate clsP35DetailValidate = new clsP35DetailValidate();

            // A row that fails ValidateP35Detail is not written, and the method returns false.
            try
            {
                // validate row
                if (clsP35DetailValidate.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    // update the row
                    blnReturn = clsDALP35Detail.UpdateRow(vdrP35Detail);
                }
                else
                {
                    // get the error
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Validated update under the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(
            dstP35Detail.tblP35DetailRow vdrP35Detail, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // create the instance of the Validate P35Detail class
            clsP35DetailValidate clsP35DetailValidate = new clsP35DetailValidate();

            // Only the DAL update receives rcnn and rtrn.
            try
            {
                // validate row
                if (clsP35DetailValidate.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    // update the row
                    blnReturn = clsDALP35Detail.UpdateRow(vdrP35Detail, ref rcnn, ref rtrn);
                }
                else
                {
                    // get the error
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Inserts or updates by key, without clsP35DetailValidate. Because
        /// CreateDefaultDeclarationsRow saves through the transaction overload of SaveRow, the
        /// default row is never validated.
        /// </summary>
        public bool SaveRow(
            dstP35Detail.tblP35DetailRow vdrP35Detail, 
            ref int rintPKRowJustInserted, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // A lngPKP35Detail greater than zero means update. Zero or negative means insert.
            try
            {
                // insert or update istructions received
                if (vdrP35Detail.lngPKP35Detail > 0)
                {
                    // Update path: rintPKRowJustInserted is left as passed.
                    blnReturn = clsDALP35Detail.UpdateRow(vdrP35Detail);
                }
                else
                {
                    // Insert path: the DAL supplies the new key through rintPKRowJustInserted.
                    blnReturn = clsDALP35Detail.InsertRow(vdrP35Detail, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }


        /// <summary>
        /// Transaction version of SaveRow, the one CreateDefaultDeclarationsRow calls. There is no
        /// validation, rlsBLLMessage is not written, and commit or rollback stays with the caller.
        /// </summary>
        public bool SaveRow(
            dstP35Detail.tblP35DetailRow vdrP35Detail, 
            ref int rintPKRowJustInserted, 
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, 
            ref SqlTransaction rtrn)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // The key test decides the path. A row loaded from the database updates, and a new
            // detached row inserts.
            try
            {
                // insert or update istructions received
                if (vdrP35Detail.lngPKP35Detail > 0)
                {
                    // The update runs under rtrn on rcnn.
                    blnReturn = clsDALP35Detail.UpdateRow(vdrP35Detail, ref rcnn, ref rtrn);
                }
                else
                {
                    // The inserted key is only final once the caller commits rtrn.
                    blnReturn = clsDALP35Detail.InsertRow(vdrP35Detail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;
                                
                // throw an error
                
                throw sqlEx;

            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }

        #endregion "Methods - CRUD"

        #region "Methods - Foreign Key 'SelectBy' methods"

        /// <summary>
        /// Fills the caller's table with the P35Detail rows for one company.
        /// CreateDefaultDeclarationsRow relies on the boolean result to decide whether the first
        /// row exists.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // No connection is passed, so this read happens outside any caller transaction.
            try
            {
                // get the rows from the data store
                blnReturn = clsDALP35Detail.SelectByFKCompany(vintFK, ref rdtP35Detail);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }

        #endregion "Methods - Foreign Key 'SelectBy' methods"

        #region "Methods - Foreign Key 'DeleteBy' methods" 

        /// <summary>
        /// Removes every P35Detail row for one company, outside any caller transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Create return value
            bool blnReturn = true;

            // create the instance of the DAL P35Detail class
            clsDALP35Detail clsDALP35Detail = new clsDALP35Detail();

            // The DAL result is returned as-is, and exceptions are rethrown.
            try
            {
                // delete the rows from the data store
                blnReturn = clsDALP35Detail.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sqlEx)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw sqlEx;
            }
            catch (System.Exception e)
            {
                // set error
                blnReturn = false;

                // throw an error
                throw e;
            }

            // return value
            return blnReturn;
        }

        #endregion "Methods - Foreign Key 'DeleteBy' methods"

        

    
    }
}    

#endregion "Class Definition"
