using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.Sql;
using System.Data.SqlClient;

using QUAVOLIX;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business-layer wrapper over clsDALPaySMP for the statutory maternity pay table. It follows
    /// the same pattern: a new DAL object per call, with exceptions rethrown to the caller.
    /// </summary>
    public class clsPaySMP
    {
        /// <summary>
        /// Gets a row of data from the dstPaySMP.tblPaySMP data table based on the primary key.
        /// </summary>
        /// <param name="vintPK">The PK of the row to select.</param>
        /// <param name="rdtPaySMP">The dstPaySMP.tblPaySMP data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetPaySMPRow(int vintPK, ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                // Fills the caller's table by ref with the row for this key.
                blnRetValue = clsDALPaySMP.SelectRow(vintPK, ref rdtPaySMP);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Gets the entire dstPaySMP.tblPaySMP data table.
        /// </summary>
        /// <param name="rdtPaySMP">The dstPaySMP.tblPaySMP data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetPaySMPRows(ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                // Reads the whole table, with no filter.
                blnRetValue = clsDALPaySMP.SelectRows(ref rdtPaySMP);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Deletes a row.
        /// </summary>
        /// <param name="vintPK">The PK of dstPaySMP.tblPaySMP row to delete.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean DeletePaySMPRow(int vintPK)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                // Deletes one row by primary key, with no validation.
                blnRetValue = clsDALPaySMP.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Deletes all the data in the dstPaySMP.tblPaySMP table.
        /// </summary>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean DeletePaySMPRows()
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                // Removes every SMP row, with no filter.
                blnRetValue = clsDALPaySMP.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Inserts a row into dstPaySMP.tblPaySMP.
        /// </summary>
        /// <param name="vdrPaySMP">The dstPaySMP.tblPaySMPRow that contains the data to insert.</param>
        /// <param name="rintPKRowJustInserted">The int that contains the primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean InsertRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate clsPaySMPValidate = new clsPaySMPValidate();

            try
            {
                // When validation fails, messages are added to rlsBLLMessage and false is returned
                // with no insert and no exception.
                if (clsPaySMPValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Inserts a row into dstPaySMP.tblPaySMP.
        /// </summary>
        /// <param name="vdrPaySMP">The dstPaySMP.tblPaySMPRow that contains the data to insert.</param>
        /// <param name="rintPKRowJustInserted">The int that contains the primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <param name="rcnn">The SqlConnection to use.</param>
        /// <param name="rtrn">The SqlTransaction to use.</param>
        ///<returns>Returns a Boolean value indicating success.</returns>
        public Boolean InsertRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate clsPaySMPValidate = new clsPaySMPValidate();

            try
            {
                if (clsPaySMPValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    // Shares the caller's connection and transaction, so the insert is only
                    // lasting once the caller commits.
                    blnRetValue = clsDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Updates a row in dstPaySMP.tblPaySMP.
        /// </summary>
        /// <param name="vdrPaySMP">The dstPaySMP.tblPaySMPRow that contains the data to update.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean UpdateRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate clsPaySMPValidate = new clsPaySMPValidate();

            try
            {
                // Validation must pass before the update is sent.
                if (clsPaySMPValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALPaySMP.UpdateRow(vdrPaySMP);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Updates a row in dstPaySMP.tblPaySMP.
        /// </summary>
        /// <param name="vdrPaySMP">The dstPaySMP.tblPaySMPRow that contains the data to update.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <param name="rcnn">The SqlConnection to use.</param>
        /// <param name="rtrn">The SqlTransaction to use.</param>
        ///<returns>Returns a Boolean value indicating success.</returns>
        public Boolean UpdateRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate clsPaySMPValidate = new clsPaySMPValidate();

            try
            {
                if (clsPaySMPValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    // The update takes part in the caller's transaction. Rollback is the caller's
                    // job.
                    blnRetValue = clsDALPaySMP.UpdateRow(vdrPaySMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Saves a row.
        /// </summary>
        /// <param name="vdrPaySMP">The dstPaySMP.tblPaySMPRow that contains the data to save.</param>
        /// <param name="rintPKRowJustInserted">The int that contains the primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean SaveRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                // A key above zero sends the row to update, and otherwise to insert. This path
                // skips ValidatePaySMP, so rows saved here are not checked.
                if (vdrPaySMP.lngPKPaySMP > 0)
                {
                    blnRetValue = clsDALPaySMP.UpdateRow(vdrPaySMP);
                }
                else
                {
                    // Only this branch sets rintPKRowJustInserted.
                    blnRetValue = clsDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Saves a row.
        /// </summary>
        /// <param name="vdrPaySMP">The dstPaySMP.tblPaySMPRow that contains the data to save.</param>
        /// <param name="rintPKRowJustInserted">The int that contains the primary key of the row just inserted.</param>
        /// <param name="rlsBLLMessage">The generic List of validation messages.</param>
        /// <param name="rcnn">The SqlConnection to use.</param>
        /// <param name="rtrn">The SqlTransaction to use.</param>
        ///<returns>Returns a Boolean value indicating success.</returns>
        public Boolean SaveRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                // Same key rule as the other SaveRow, run inside the caller's transaction, with no
                // validation on either branch.
                if (vdrPaySMP.lngPKPaySMP > 0)
                {
                    blnRetValue = clsDALPaySMP.UpdateRow(vdrPaySMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = clsDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Gets the rows in the dstPaySMP.tblPaySMP data table by the FKPay Foreign Key.
        /// </summary>
        /// <param name="vintFK">The FK of the dstPaySMP.tblPaySMP rows to select.</param>
        /// <param name="rdtPaySMP">The dstPaySMP.tblPaySMP data table.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean GetRowsByFKPay(int vintFK, ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                // Fills the table with all SMP rows for one pay record. If there are none, the
                // table is simply empty.
                blnRetValue = clsDALPaySMP.SelectByFKPay(vintFK, ref rdtPaySMP);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Deletes data from the dstPaySMP.tblPaySMP data table by the FKPay Foreign Key.
        /// </summary>
        /// <param name="vintFK">The FK indicating which rows to delete.</param>
        /// <returns>Returns a Boolean value indicating success.</returns>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPaySMP clsDALPaySMP = new clsDALPaySMP();

            try
            {
                // Deletes every SMP row linked to this pay record, which may be more than one.
                blnRetValue = clsDALPaySMP.DeleteByFKPay(vintFK);
            }
            catch (SqlException exc)
            {
                blnRetValue = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


    }
}
