using System;
using System.Collections.Generic;
using System.Linq;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using Newtonsoft.Json;

namespace BRASAVEL
{
    /// <summary>
    /// Business layer over clsDALTaxCredit, using the same pattern as clsTempPayslipDeductions.
    /// Every exception is rethrown, so false only means a DAL false result or failed validation.
    /// </summary>
    public class clsTaxCredit
    {
        #region "methods"
        /// <summary>
        /// gets data row for TaxCredit primary key value
        /// </summary>
        /// <param name="vintPK">value of primary key for which to retrieve data row</param>
        ///  <param name="rdtTaxCredit">returns filled tblTaxCreditDataTable passed by reference from user interface</param>
        /// <returns>true if no errors getting row, else false</returns>
        public Boolean GetTaxCreditRow(Int32 vintPK, ref dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();

            try
            {
                blnRtn = clsDALTaxCredit.SelectRow(vintPK, ref rdtTaxCredit);
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// gets data table for TaxCredit table
        /// </summary>
        ///  <param name="rdtTaxCredit">returns filled tblTaxCreditDataTable passed by reference from user interface</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean GetTaxCreditRows(ref dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();

            try
            {
                blnRtn = clsDALTaxCredit.SelectRows(ref rdtTaxCredit);
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// delete data row in TaxCredit table for primary key value
        /// </summary>
        /// <param name="vintPK">value of primary key for which to delete data row</param>
        /// <returns>true if no errors deleting row, else false</returns>
        public Boolean DeleteTaxCreditRow(Int32 vintPK)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();

            try
            {
                blnRtn = clsDALTaxCredit.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// delete data table for TaxCredit table
        /// </summary>
        /// <returns>true if no errors deleting rows, else false</returns>
        public Boolean DeleteTaxCreditRows()
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();

            try
            {
                blnRtn = clsDALTaxCredit.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// insert into TaxCredit table 
        /// </summary>
        /// <param name="vdrTaxCredit">datarow filled with values for insert</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the row which was inserted</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <returns>true if no errors inserting row, else false</returns>
        public Boolean InsertRow(dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();
            clsTaxCreditValidate clsValidate = new clsTaxCreditValidate();

            try
            {
                if (clsValidate.ValidateTaxCredit(vdrTaxCredit, ref rlsBLLMessage))
                {
                    blnRtn = clsDALTaxCredit.InsertRow(vdrTaxCredit, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// insert into TaxCredit table 
        /// </summary>
        /// <param name="vdrTaxCredit">datarow filled with values for insert</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the row which was inserted</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <param name="rcnn">passes connection to method, does not close</param>
        /// <param name="rtrn">passes transaction to method for rollback</param>
        /// <returns>true if no errors inserting row, else false</returns>
        public Boolean InsertRow(dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();
            clsTaxCreditValidate clsValidate = new clsTaxCreditValidate();

            try
            {
                if (clsValidate.ValidateTaxCredit(vdrTaxCredit, ref rlsBLLMessage))
                {
                    blnRtn = clsDALTaxCredit.InsertRow(vdrTaxCredit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// updates TaxCredit table with values in passed data row
        /// </summary>
        /// <param name="vdrTaxCredit">datarow filled with values for update</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <returns>true if no errors updating row, else false</returns>
        public Boolean UpdateRow(dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();
            clsTaxCreditValidate clsValidate = new clsTaxCreditValidate();

            try
            {
                if (clsValidate.ValidateTaxCredit(vdrTaxCredit, ref rlsBLLMessage))
                {
                    blnRtn = clsDALTaxCredit.UpdateRow(vdrTaxCredit);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// updates TaxCredit table with values in passed data row
        /// </summary>
        /// <param name="vdrTaxCredit">datarow filled with values for update</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <param name="rcnn">passes connection to method, does not close</param>
        /// <param name="rtrn">passes transaction to method for rollback</param>
        /// <returns>true if no errors updating row, else false</returns>
        public Boolean UpdateRow(dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();
            clsTaxCreditValidate clsValidate = new clsTaxCreditValidate();

            try
            {
                if (clsValidate.ValidateTaxCredit(vdrTaxCredit, ref rlsBLLMessage))
                {
                    blnRtn = clsDALTaxCredit.UpdateRow(vdrTaxCredit, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// saves TaxCredit table with values in passed data row (either updates existing or inserts new)
        /// </summary>
        /// <param name="vdrTaxCredit">datarow filled with values for update</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the row which was inserted</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <returns>true if no errors updating row, else false</returns>
        public Boolean SaveRow(dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();
            clsTaxCreditValidate clsValidate = new clsTaxCreditValidate();

            try
            {
                if (!clsValidate.ValidateTaxCredit(vdrTaxCredit, ref rlsBLLMessage))
                {
                    blnRtn = false;
                }
                else if (vdrTaxCredit.lngPKTaxCredit > 0)
                {
                    blnRtn = clsDALTaxCredit.UpdateRow(vdrTaxCredit);
                }
                else
                {
                    // Only the insert path sets rintPKRowJustInserted.
                    blnRtn = clsDALTaxCredit.InsertRow(vdrTaxCredit, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// saves TaxCredit table with values in passed data row (either updates existing or inserts new)
        /// </summary>
        /// <param name="vdrTaxCredit">datarow filled with values for update</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the row which was inserted</param>
        /// <param name="rlsBLLMessage">returns list of messages as validation</param>
        /// <param name="rcnn">passes connection to method, does not close</param>
        /// <param name="rtrn">passes transaction to method for rollback</param>
        /// <returns>true if no errors updating row, else false</returns>
        public Boolean SaveRow(dstTaxCredit.tblTaxCreditRow vdrTaxCredit, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();
            clsTaxCreditValidate clsValidate = new clsTaxCreditValidate();

            try
            {
                if (!clsValidate.ValidateTaxCredit(vdrTaxCredit, ref rlsBLLMessage))
                {
                    blnRtn = false;
                }
                else if (vdrTaxCredit.lngPKTaxCredit > 0)
                {
                    blnRtn = clsDALTaxCredit.UpdateRow(vdrTaxCredit, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = clsDALTaxCredit.InsertRow(vdrTaxCredit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
        #endregion

        #region "foreign key methods"
        /// <summary>
        /// gets data table rows by employee
        /// </summary>
        /// <param name="vintFK">primary key of foreign table</param>
        /// <param name="rdtTaxCredit">returns filled tblTaxCreditDataTable passed by reference from user interface</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean GetRowsByFKEmployee(Int32 vintFK, ref dstTaxCredit.tblTaxCreditDataTable rdtTaxCredit)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();

            try
            {
                blnRtn = clsDALTaxCredit.SelectByFKEmployee(vintFK, ref rdtTaxCredit);
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// deletes data table rows by employee
        /// </summary>
        /// <param name="vintFK">primary key of foreign table</param>
        /// <returns>true if no errors getting rows, else false</returns>
        public Boolean DeleteRowsByFKEmployee(Int32 vintFK)
        {
            Boolean blnRtn = true;
            clsDALTaxCredit clsDALTaxCredit = new clsDALTaxCredit();

            try
            {
                blnRtn = clsDALTaxCredit.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException se)
            {
                blnRtn = false;
                throw se;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }

            return blnRtn;
        }
        #endregion
    }
}
