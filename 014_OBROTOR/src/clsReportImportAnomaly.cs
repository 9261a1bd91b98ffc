using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard.dstReportImportAnomalyTableAdapters;
using QUAVOLIX.Datasets.Extended.dstxReportImportAnomalyKeyFieldsTableAdapters;

namespace OBROTOR
{
    /// <summary>
    /// 13/07/2015 BLL for the tblReportImportAnomaly
    /// </summary>
    public class clsReportImportAnomaly
    {
        /// <summary>
        /// Get row based on tblReportImportAnomalypk
        /// </summary>
        /// <param name="vintPK">PK row</param>
        /// <param name="rdtReportImportAnomaly">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetReportImportAnomalyRow(int vintPK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();

            try
            {
                blnReturn = clsReportImportAnomalyObject.SelectRow(vintPK, ref rdtReportImportAnomaly);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Get all rows
        /// </summary>
        /// <param name="rdtReportImportAnomaly">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetReportImportAnomalyRows(ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();

            try
            {
                blnReturn = clsReportImportAnomalyObject.SelectRows(ref rdtReportImportAnomaly);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Delete row for the UI layer
        /// </summary>
        /// <param name="vintPK">PK row</param>
        /// <returns>True if successfull</returns>
        public bool DeleteReportImportAnomalyRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();

            try
            {
                blnReturn = clsReportImportAnomalyObject.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Delete all rows for the UI layer
        /// </summary>
        /// <returns>True if successfull</returns>
        public bool DeleteReportImportAnomalyRows()
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();

            try
            {
                blnReturn = clsReportImportAnomalyObject.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Insert row for the UI layer
        /// </summary>
        /// <param name="vdrReportImportAnomaly">DataRow with PK, ignored with default row passed to validate and insert</param>
        /// <param name="rintPKRowJustInserted">Output PK of the row that was inserted, 0 for fail</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <returns>True if successfull</returns>
        public bool InsertRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidateObject = new clsReportImportAnomalyValidate();

            try
            {
                //always validate pass row with messages to tell user why it failed
                if (clsReportImportAnomalyValidateObject.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    blnReturn = clsReportImportAnomalyObject.InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted);
                }
                else
                { blnReturn = false; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Insert row for the UI layer
        /// </summary>
        /// <param name="vdrReportImportAnomaly">DataRow with PK, ignored with default row passed to validate and insert</param>
        /// <param name="rintPKRowJustInserted">Output PK of the row that was inserted, PK 0 for fail</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <param name="rcnn">Reference to an open sql connection, provided by calling method.</param>
        /// <param name="rtrn">Reference to a transaction, provided by calling method.</param>
        /// <returns>True if successfull</returns>
        public bool InsertRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidateObject = new clsReportImportAnomalyValidate();

            try
            {
                //always validate pass row with messages to tell user why it failed
                if (clsReportImportAnomalyValidateObject.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    blnReturn = clsReportImportAnomalyObject.InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                { blnReturn = false; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Update row for the UI layer
        /// </summary>
        /// <param name="vdrReportImportAnomaly">DataRow filled to update, must exist in db</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <returns>True if successfull</returns>
        public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidateObject = new clsReportImportAnomalyValidate();

            try
            {
                if (clsReportImportAnomalyValidateObject.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                { blnReturn = clsReportImportAnomalyObject.UpdateRow(vdrReportImportAnomaly); }
                else
                { blnReturn = false; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Update row for the UI layer
        /// </summary>
        /// <param name="vdrReportImportAnomaly">DataRow filled to update, must exist in db</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <param name="rcnn">Reference to an open sql connection, provided by calling method.</param>
        /// <param name="rtrn">Reference to a transaction, provided by calling method.</param>
        /// <returns>True if successfull</returns>
        public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidateObject = new clsReportImportAnomalyValidate();

            try
            {
                if (clsReportImportAnomalyValidateObject.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                { blnReturn = clsReportImportAnomalyObject.UpdateRow(vdrReportImportAnomaly, ref rcnn, ref rtrn); }
                else
                { blnReturn = false; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
	
        /// <summary>
        /// Save row for the UI layer, auto detects insert or update based on PK
        /// </summary>
        /// <param name="vdrReportImportAnomaly">DataRow with PK, 0 for insert, otherwise filled to update, must exist in db</param>
        /// <param name="rintPKRowJustInserted">if inserted returns PK of the row that was inserted, 0 for fail, zero if update called</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <returns>True if successfull</returns>
        public bool SaveRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                if (vdrReportImportAnomaly.lngPKReportImportAnomaly > 0)
                { blnReturn = UpdateRow(vdrReportImportAnomaly, ref rlsBLLMessage); }
                else
                { blnReturn = InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted, ref rlsBLLMessage); }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }
            return blnReturn;
        }

        /// <summary>
        /// Save row for the UI layer, auto detects insert or update based on PK
        /// </summary>
        /// <param name="vdrReportImportAnomaly">DataRow with PK, 0 for insert, otherwise filled to update, must exist in db</param>
        /// <param name="rintPKRowJustInserted">if inserted returns PK of the row that was inserted, 0 for fail, zero if update called</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <param name="rcnn">Reference to an open sql connection, provided by calling method.</param>
        /// <param name="rtrn">Reference to a transaction, provided by calling method.</param>
        /// <returns>True if successfull</returns>
        public bool SaveRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            try
            {
                if (vdrReportImportAnomaly.lngPKReportImportAnomaly > 0)
                { blnReturn = UpdateRow(vdrReportImportAnomaly, ref rlsBLLMessage, ref rcnn, ref rtrn); }
                else
                { blnReturn = InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn); }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }
            return blnReturn;
        }
 
        /// <summary>
        /// Get rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <param name="rdtReportImportAnomaly">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetRowsByFKUser(int vintFK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();

            try
            {
                blnReturn = clsReportImportAnomalyObject.SelectByFKUser(vintFK, ref rdtReportImportAnomaly);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Delete rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <returns>True if successfull</returns>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnReturn = true;
            clsDALReportImportAnomaly clsReportImportAnomalyObject = new clsDALReportImportAnomaly();

            try
            {
                blnReturn = clsReportImportAnomalyObject.DeleteByFKUser(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

    } //end of clsReportImportAnomaly class

} //end of namespace OBROTOR
