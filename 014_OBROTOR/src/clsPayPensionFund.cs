namespace OBROTOR
{
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using QUAVOLIX.Datasets.Standard;
    using QUAVOLIX;
    using System.Linq;
    using DraleRix;

    /// <summary>
    ///     Class to handle the clsPayPensionFund Object.
    /// </summary>
    public class clsPayPensionFund
    {
        #region "Methods"

        #region "Get"

        /// <summary>
        ///     Get complete row based on primary key
        /// </summary>
        /// <param name="vintPK">Pay Pension Fund primary key</param>
        /// <param name="rdtPayPensionFund">DataTable to hold the query result</param>
        public Boolean GetPayPensionFundRow(Int32 vintPK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            var blnRtn = true;

            // create the DAL object instance
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                // The result is filled into the caller's table through the ref parameter; the
                // return value is whatever the DAL reports.
                blnRtn = objPayPensionFundDAL.SelectRow(vintPK, ref rdtPayPensionFund);
            }
            catch (SqlException SQLex)
            {
                // Setting false here has no effect on the caller because the exception is
                // rethrown.
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }

        /// <summary>
        ///     Get all rows from database
        /// </summary>
        /// <param name="rdtPayPensionFund">DataTable to hold the query result</param>
        public Boolean GetPayPensionFundRows(ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            var blnRtn = true;

            // create the DAL object instance
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                blnRtn = objPayPensionFundDAL.SelectRows(ref rdtPayPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }

        /// <summary>
        ///     Delete row based on primary key
        /// </summary>
        /// <param name="vintPK"></param>
        /// <returns></returns>
        public Boolean DeletePayPensionFundRow(Int32 vintPK)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // create instance of the DAl
            var objPayPensionFundyDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                blnRtn = objPayPensionFundyDAL.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        ///     Delete all rows from the database
        /// </summary>
        /// <returns></returns>
        public Boolean DeletePayPensionFundRows()
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // create instance of the DAl
            var objPayPensionFundyDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                // Every pay pension fund row is removed, not just one employee's rows.
                blnRtn = objPayPensionFundyDAL.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        #endregion "Get"

        #region "Update/Insert/Save"

        /// <summary>
        ///     Insert row into the database
        /// </summary>
        /// <param name="vdrPayPensionFund">Data row containing new data</param>
        /// <param name="rintPKRowJustInserted">Integer value containing last inserted pk id</param>
        /// <param name="rlsBLLMessage">List containing any information messages</param>
        /// <returns></returns>
        public Boolean InsertRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund,
                                    ref Int32 rintPKRowJustInserted,
                                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // setup the object references
            var objPayPensionFundDAL = new clsDALPayPensionFund();
            // When validation fails the DAL is never called, the method returns false, and the
            // reasons are left in rlsBLLMessage.
            var objPayPensionFundBLL = new clsPayPensionFundValidate();

            // insert new row into the database
            try
            {
                // validate fields from user interface
                if (objPayPensionFundBLL.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    // ok to insert 
                    blnRtn = objPayPensionFundDAL.InsertRow(vdrPayPensionFund, ref rintPKRowJustInserted);
                }
                else
                {
                    // False here means validation rejected the row and nothing reached the
                    // database.
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        ///     Insert row into the database
        /// </summary>
        /// <param name="vdrPayPensionFund">Data row containing new data</param>
        /// <param name="rintPKRowJustInserted">Integer value containing last inserted pk id</param>
        /// <param name="rlsBLLMessage">List containing any information messages</param>
        /// <param name="rcnn">Connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns></returns>
        public Boolean InsertRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund,
                    ref Int32 rintPKRowJustInserted,
                    ref List<clsBLLMessage> rlsBLLMessage,
                    ref SqlConnection rcnn,
                    ref SqlTransaction rtrn)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // setup the object references
            var objPayPensionFundDAL = new clsDALPayPensionFund();
            // Validation runs before any work on the caller's transaction. A rejected row returns
            // false without touching rcnn or rtrn.
            var objPayPensionFundBLL = new clsPayPensionFundValidate();

            // insert new row into the database
            try
            {
                // validate fields from user interface
                if (objPayPensionFundBLL.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    // ok to insert 
                    blnRtn = objPayPensionFundDAL.InsertRow(vdrPayPensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        ///     Update row in the database
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <returns></returns>
        public Boolean UpdateRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // setup the object references
            var objPayPensionFundDAL = new clsDALPayPensionFund();
            var objPayPensionFundBLL = new clsPayPensionFundValidate();

            // update row in the database
            try
            {
                // The row must pass the same validation as an insert before it is written. On
                // failure the messages explain why and false is returned.
                if (objPayPensionFundBLL.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                { 
                    // ok to update 
                    blnRtn = objPayPensionFundDAL.UpdateRow(vdrPayPensionFund);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        ///     Update row in the database
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <param name="rcnn">Connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns></returns>
        public Boolean UpdateRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // setup the object references
            var objPayPensionFundDAL = new clsDALPayPensionFund();
            var objPayPensionFundBLL = new clsPayPensionFundValidate();

            // update row in the database
            try
            {
                // Validation runs before the update joins the caller's transaction. A rejected row
                // leaves the transaction untouched.
                if (objPayPensionFundBLL.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    // ok to update 
                    blnRtn = objPayPensionFundDAL.UpdateRow(vdrPayPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        ///     Saving a row involves either inserting a new row in the database, or updating an existing row. 
        ///     This method first checks the data table to see if the pk is greater than zero, and if so an update will be made, 
        ///     else an insert will be made.
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <returns></returns>
        public Boolean SaveRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // setup the object references
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // insert new row into the database
            try
            {
                // A key above zero is treated as an existing row and updated; zero or a negative
                // key is inserted. Unlike InsertRow and UpdateRow, no validation runs here and
                // rlsBLLMessage is never filled, so callers must validate first.
                if (vdrPayPensionFund.lngPKPayPensionFund > 0)
                {
                    blnRtn = objPayPensionFundDAL.UpdateRow(vdrPayPensionFund);
                }
                else
                {
                    // Only this branch sets rintPKRowJustInserted. On the update branch it keeps
                    // whatever value the caller passed in.
                    blnRtn = objPayPensionFundDAL.InsertRow(vdrPayPensionFund, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        ///     Saving a row involves either inserting a new row in the database, or updating an existing row. 
        ///     This method first checks the data table to see if the pk is greater than zero, and if so an update will be made, 
        ///     else an insert will be made.
        /// </summary>
        /// <param name="vdrPayPensionFund"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rcnn">Connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns></returns>
        public Boolean SaveRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // setup the object references
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // insert new row into the database
            try
            {
                // Same rule as the other SaveRow: a key above zero updates, anything else inserts.
                // Nothing is validated, and the caller's connection and transaction are passed
                // straight through, so the caller owns commit or rollback.
                if (vdrPayPensionFund.lngPKPayPensionFund > 0)
                {
                    blnRtn = objPayPensionFundDAL.UpdateRow(vdrPayPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key is returned through rintPKRowJustInserted only on the insert
                    // branch.
                    blnRtn = objPayPensionFundDAL.InsertRow(vdrPayPensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        #endregion "Update/Insert/Save"

        #region "Get/Delete By FK"

        #region "Get"

        /// <summary>
        ///     Select rows by pay fk from the database
        /// </summary>
        /// <param name="vintFK">Integer containing the fk</param>
        /// <param name="rdtPayPensionFund">DataTable to hold the query result</param>
        public Boolean GetRowsByFKPay(Int32 vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            var blnRtn = true;

            // create the DAL object instance
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                blnRtn = objPayPensionFundDAL.SelectByFKPay(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }

        /// <summary>
        ///     Select rows by pen fund fk from the database
        /// </summary>
        /// <param name="vintFK">Integer containing the fk</param>
        /// <param name="rdtPayPensionFund">DataTable to hold the query result</param>
        public Boolean GetRowsByFKPensionFund(Int32 vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            var blnRtn = true;

            // create the DAL object instance
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                blnRtn = objPayPensionFundDAL.SelectByFKPensionFund(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }

        /// <summary>
        ///     Select rows by pen fund type fk from the database
        /// </summary>
        /// <param name="vintFK">Integer containing the fk</param>
        /// <param name="rdtPayPensionFund">DataTable to hold the query result</param>
        public Boolean GetRowsByFKLUPensionSchemeType(Int32 vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            var blnRtn = true;

            // create the DAL object instance
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                blnRtn = objPayPensionFundDAL.SelectByFKLUPensionSchemeType(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }

        /// <summary>
        ///     Select rows by payment source fk from the database
        /// </summary>
        /// <param name="vintFK">Integer containing the fk</param>
        /// <param name="rdtPayPensionFund">DataTable to hold the query result</param>
        public Boolean GetRowsByFKPaymentSource(Int32 vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            var blnRtn = true;

            // create the DAL object instance
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                blnRtn = objPayPensionFundDAL.SelectByFKPaymentSource(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }
        /// <summary>
        ///     Select rows by AE Group fk from the database
        /// </summary>
        /// <param name="vintFK">Integer containing the fk</param>
        /// <param name="rdtPayPensionFund">DataTable to hold the query result</param>
        public Boolean GetRowsByFKAEGroup(Int32 vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            var blnRtn = true;

            // create the DAL object instance
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                blnRtn = objPayPensionFundDAL.SelectByFKAEGroup(vintFK, ref rdtPayPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }
        #endregion

        #region "Delete"

        /// <summary>
        ///     Delete rows from the database by pay fk
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public Boolean DeleteRowsByFKPay(Int32 vintFK)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // create instance of the DAL
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                // All pension rows for the given pay are removed.
                blnRtn = objPayPensionFundDAL.DeleteByFKPay(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
        /// <summary>
        ///     Delete rows from the database by pension fund fk
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public Boolean DeleteRowsByFKPensionFund(Int32 vintFK)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // create instance of the DAL
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                // All rows using this pension fund are removed, across every pay.
                blnRtn = objPayPensionFundDAL.DeleteByFKPensionFund(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
        /// <summary>
        ///     Delete rows from the database by pension scheme type fk
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public Boolean DeleteRowsByFKLUPensionSchemeType(Int32 vintFK)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // create instance of the DAL
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                // All rows of this scheme type are removed, across every pay.
                blnRtn = objPayPensionFundDAL.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
        /// <summary>
        ///     Delete rows from the database by payment source fk
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns></returns>
        public Boolean DeleteRowsByFKPaymentSource(Int32 vintFK)
        {
            // indicates if the msg box is to be displayed
            var blnRtn = true;

            // create instance of the DAL
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                // All rows for this payment source are removed.
                blnRtn = objPayPensionFundDAL.DeleteByFKPaymentSource(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        ///     Delete rows from the database by AE Group fk
        /// </summary>
        /// <param name="vintFK">Integer containing the fk</param>
        /// <returns></returns>
        public Boolean DeleteRowsByFKAEGroup(Int32 vintFK)
        {
            // indicates if the methods hit an error
            var blnRtn = true;

            // create instance of the DAL
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                // All rows for this AE group are removed.
                blnRtn = objPayPensionFundDAL.DeleteByFKAEGroup(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        #endregion "Delete"

        #endregion '' Get/Delete By FK

        #region "Misc"

        /// <summary>
        ///     Check if any issues exists with the pension funds for Pay
        /// </summary>
        /// <param name="vintFKPay">Integer containing the fk</param>
        /// <param name="strEmployee">Employee name used in the issue text</param>
        /// <param name="rlstIssues">ListOfString containing the issues</param>
        public Boolean GetListOfPayPensionIssuesByFKPay(Int32 vintFKPay, String strEmployee, ref List<String> rlstIssues)
        {
            // The return value starts false and only turns true when an issue is recorded, which
            // is the reverse of the other methods here.
            var blnRtn = false;

            // create the BLL instance
            var objPayPensionFundBLL = new clsPayPensionFund();
            // This table is replaced inside the try before use, so this first instance is never
            // read.
            var dtbPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();

            var objPensionFundBLL = new clsPensionFund();
            var dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();


            var intRowPK = 0;
            var lstPK = new List<clsGeneric.clsGenericKeyData>();

                // run the sql query
            try
            {
                // get the pension records for the payroll month
                dtbPayPensionFund = new dstPayPensionFund.tblPayPensionFundDataTable();
                // Only the rows for this pay run are checked. If the fetch returns false, no
                // issues are added and the method returns false.
                if (objPayPensionFundBLL.GetRowsByFKPay(vintFKPay, ref dtbPayPensionFund))
                {
                    // Each row's pension fund key is compared against the keys already seen on
                    // this pay run. The first occurrence of a fund never raises an issue; each
                    // later occurrence raises one. For example, fund keys 5, 7, 5, 5 give two
                    // messages for fund 5.
                    foreach (var drPayPension in dtbPayPensionFund)
                    {
                        // This is the 1-based position of the row in the result. It is stored as
                        // the key data's number and is not used in the comparison.
                        intRowPK = intRowPK + 1;

                        // check for multiple entries of the same pension funds
                        var objGenericKey = lstPK.Find(x => x.strName == ("|" + drPayPension.lngFKPensionFund + "|"));
                        // Comparing "|" + key + "|" as strings matches whole key values. A fund
                        // only counts as repeated when the same key is already in lstPK.
                        if (objGenericKey != null)
                        {
                            // The table is recreated for each repeat so that row [0] is always the
                            // fund just looked up and never an earlier one.
                            dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();

                            // The fund name is looked up only to word the message. If the lookup
                            // returns false, the repeat is not reported and the return value stays
                            // as it was.
                            if (objPensionFundBLL.GetPensionFundRow(drPayPension.lngFKPensionFund, ref dtbPensionFund))
                            {
                                // The name is read from the first row of the lookup result.
                                rlstIssues.Add("Multiple pension records found for " + dtbPensionFund[0].strPensionFundName + " for " + strEmployee);
                                // For this method, true means at least one issue was added, not
                                // that the call succeeded. Callers should read false as "no issues
                                // found" when no exception was thrown.
                                blnRtn = true;
                            }
                        }

                        // create the tmp storage object
                        var objGenericKeyDataInstance = new clsGeneric.clsGenericKeyData(intRowPK, "|" + drPayPension.lngFKPensionFund + "|");
                        // Every row is added, repeats included. A later row therefore still
                        // matches its fund's key and adds another message.
                        lstPK.Add(objGenericKeyDataInstance);
                    }
                }
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }

        /// <summary>
        ///     Get pay pension fund records by employee fk after last tax period
        /// </summary>
        /// <param name="vintFKEmployee">Employee Id</param>
        /// <param name="vintFKLUPayFrequency">Pay frequency lookup id</param>
        /// <param name="vintTaxWM">Tax week or month</param>
        /// <param name="rdtPayPensionFund">DataTable to hold the query result</param>
        public bool GetRowsByFKEmployeeAfterTaxPeriod(int vintFKEmployee, int vintFKLUPayFrequency, int vintTaxWM, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            var blnRtn = true;

            // create the DAL object instance
            var objPayPensionFundDAL = new clsDALPayPensionFund();

            // run the sql query
            try
            {
                // The tax week or month is read together with the pay frequency; only rows after
                // that period are returned.
                blnRtn = objPayPensionFundDAL.SelectPayPensionFundByFKEmployeeAfterTaxPeriod(vintFKEmployee, vintFKLUPayFrequency, vintTaxWM, ref rdtPayPensionFund);
            }
            catch (SqlException SQLex)
            {
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            // confirm what to return
            return blnRtn;
        }

        #endregion "Misc"

        #endregion "Methods"

        #region "Classes"

        /// <summary>
        ///     Holds a pension fund key
        /// </summary>
        private class clsPKPensionFund
        {
            private String strId;

            public String Id
            {
                get { return strId; }
                set { strId = value; }
            }
        }

        #endregion "Classes"
    }
}
