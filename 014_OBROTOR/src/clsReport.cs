using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DraleRix;
using DraleRix.Utilities;
using DraleRix.Reports.Enums;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business logic class for the table dbo.tblReport
    /// </summary>
    public class clsReport
    {
        #region "Public subs & functions"
        /// <summary>
        /// Gets one record depending on the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the Report to select</param>
        /// <param name="rdt">A DataTable containing the Report retrieved</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool GetReportRow(int vintPK, ref dstReport.tblReportDataTable rdtReport)
        {
            // Thin wrapper over the report data layer. The caller's table is filled in place, and
            // exceptions are rethrown to the caller.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();

            try
            {
                blnReturn = objDALReport.SelectRow(vintPK, ref rdtReport);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Gets all rows in the Report table.
        /// </summary>
        /// <param name="rdsReport">A dataset containing the Report filtered</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool GetReportRows(ref dstReport.tblReportDataTable rdtReport)
        {
            // Fills the caller's table with every report definition.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();

            try
            {
                blnReturn = objDALReport.SelectRows(ref rdtReport);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes one Report record depending on the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the Report to delete</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool DeleteReportRow(int vintPK)
        {
            // Deletes one report definition by PK. The result comes straight from the data layer.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();

            try
            {
                blnReturn = objDALReport.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes all records of the Reportess.
        /// </summary>
        /// <returns>Whether the operation was successful or not</returns>
        public bool DeleteReportRows()
        {
            // Removes every report definition. Later lookups by name, number or PK find nothing.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();

            try
            {
                blnReturn = objDALReport.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Inserts a row into the Report table.
        /// </summary>
        /// <param name="rdrReport">A ReportRow including the data to insert, is also used to return the inserted values</param>
        /// <param name="rintPKRowJustInserted">The PK of the row which has just been added</param>
        /// <param name="rlsBLLMessage">A string array to return messages, empty if no messages</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool InsertRow(dstReport.tblReportRow vdrReport,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs first. If the report fails, no insert is made and the reasons are
            // added to rlsBLLMessage.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();
            clsReportValidate objReportValidate = new clsReportValidate();

            try
            {
                if (objReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnReturn = objDALReport.InsertRow(vdrReport, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Inserts a row into the Report table.
        /// </summary>
        /// <param name="rdrReport">A ReportRow including the data to insert, is also used to return the inserted values</param>
        /// <param name="rintPKRowJustInserted">The PK of the row which has just been added</param>
        /// <param name="rlsBLLMessage">A string array to return messages, empty if no messages</param>
        /// <param name="rcnn">A SqlConnection that is part of a transaction</param>
        /// <param name="rtrn">A Sqltransaction that is part of a transaction</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool InsertRow(dstReport.tblReportRow vdrReport,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            // Transactional insert on the caller's connection and transaction. Commit and rollback
            // stay with the caller.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();
            clsReportValidate objReportValidate = new clsReportValidate();

            try
            {
                if (objReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnReturn = objDALReport.InsertRow(vdrReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Updates a row of the Report table.
        /// </summary>
        /// <param name="rdrReport">A ReportRow including the data to update</param>
        /// <param name="rlsBLLMessage">A string aray to return messages, empty if no messages</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool UpdateRow(dstReport.tblReportRow vdrReport,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs before the update. An invalid report leaves the database unchanged.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();
            clsReportValidate objReportValidate = new clsReportValidate();

            try
            {
                if (objReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnReturn = objDALReport.UpdateRow(vdrReport);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Updates a row of the Report table.
        /// </summary>
        /// <param name="rdrReport">A ReportRow including the data to update</param>
        /// <param name="rlsBLLMessage">A string aray to return messages, empty if no messages</param>
        /// <param name="rcnn">A SqlConnection that ispart of a transaction</param>
        /// <param name="rtrn">A Sqltransaction that ispart of a transaction</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool UpdateRow(dstReport.tblReportRow vdrReport,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            // Transactional update. It shares the caller's transaction and neither commits nor
            // rolls back.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();
            clsReportValidate objReportValidate = new clsReportValidate();

            try
            {
                if (objReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnReturn = objDALReport.UpdateRow(vdrReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Saves a row into the Report table, always either performs an update or an insert depending whether 
        /// or not the PK is zero.
        /// </summary>
        /// <param name="rdrReport">A ReportRow including the data to save</param>
        /// <param name="rintPKRowJustInserted">The PK of the row which has just been added</param>
        /// <param name="rlsBLLMessage">A string array to return any messages, len = 0 if none</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool SaveRow(dstReport.tblReportRow vdrReport,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs first. If the report fails, nothing is saved and the reasons are
            // added to rlsBLLMessage.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();
            clsReportValidate objReportValidate = new clsReportValidate();

            try
            {
                // A PK above zero means update; zero or below means insert. rintPKRowJustInserted
                // is only set by the insert branch.
                if (!objReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnReturn = false;
                }
                else if (vdrReport.lngPKReport > 0)
                {
                    blnReturn = objDALReport.UpdateRow(vdrReport);
                }
                else
                {
                    blnReturn = objDALReport.InsertRow(vdrReport, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Saves a row into the Report table, always either performs an update or an insert depending whether 
        /// or not the PK is zero.
        /// </summary>
        /// <param name="rdrReport">A ReportRow including the data to save</param>
        /// <param name="rintPKRowJustInserted">The PK of the row which has just been added</param>
        /// <param name="rlsBLLMessage">A string array to return any messages, len = 0 if none</param>
        /// <param name="rcnn">A SqlConnection that is part of a transaction</param>
        /// <param name="rtrn">A Sqltransaction that is part of a transaction</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool SaveRow(dstReport.tblReportRow vdrReport,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn,
                            ref SqlTransaction rtrn)
        {
            // Transactional save. It uses the same PK rule and validation as the plain
            // SaveRow.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();
            clsReportValidate objReportValidate = new clsReportValidate();

            try
            {
                if (!objReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnReturn = false;
                }
                else if (vdrReport.lngPKReport > 0)
                {
                    blnReturn = objDALReport.UpdateRow(vdrReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALReport.InsertRow(vdrReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Gets the rows of Report table by the FK.
        /// </summary>
        /// <param name="vintFK">The FK of the Report to select</param>
        /// <param name="rdtReport">A DataTable containing the Report retrieved</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool GetRowsByFKReportMessage(int vintFK, ref dstReport.tblReportDataTable rdtReport)
        {
            // Fills the table with every report tied to the given report message PK.
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();

            try
            {
                blnReturn = objDALReport.SelectByFKReportMessage(vintFK, ref rdtReport);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes every report tied to the given report message PK.
        /// </summary>
        public bool DeleteRowsByFKReportMessage(int vintFK)
        {
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();

            try
            {
                blnReturn = objDALReport.DeleteByFKReportMessage(vintFK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        public bool GetPKFromReportName(ref dstReport.tblReportDataTable rdtReport, String vstrReportName, ref int rlngPKReport)
        {
            // rdtReport is filled for the caller as well as giving the PK. rlngPKReport is left
            // unchanged when the lookup returns false.
            Boolean blnReturn = true;
            clsDALReport objDALReport = new clsDALReport();
            dstReport.tblReportRow drReport;
            try
            {
                blnReturn = objDALReport.SelectPKFromReportName(ref rdtReport, vstrReportName);
                if (blnReturn)
                {
                    // Takes the first row returned. If several reports share the name, only that
                    // row's PK is returned.
                    drReport = (dstReport.tblReportRow)rdtReport.Rows[0];
                    rlngPKReport = drReport.lngPKReport;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        public bool GetReportNumberFromReportPK(int vlngPKReport, ref int rlngReportNumber)
        {
            // Returns false when the PK lookup fails. In that case rlngReportNumber keeps the
            // value the caller passed in.
            Boolean blnReturn = true;
            clsReport objReport = new clsReport();
            dstReport.tblReportDataTable dtReport = new dstReport.tblReportDataTable();
            try
            {
                if (objReport.GetReportRow(vlngPKReport, ref dtReport) == true)
                {
                    // Relies on GetReportRow returning true only when at least one row was loaded.
                    dstReport.tblReportRow drReport = (dstReport.tblReportRow)dtReport.Rows[0];
                    rlngReportNumber = drReport.lngReportNumber;
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// This overload takes the ReportID enum. GetReportByReportNumber below takes a plain int
        /// and uses the same data-layer query.
        /// </summary>
        public bool GetReportWherelngReportNumberEqualsRows(ReportID vlngReportNumber, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();

            try
            {
                blnReturn = objDALReport.SelectReportWherelngReportNumberEquals(vlngReportNumber, ref rdtReport);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same query as the ReportID overload, but for callers that hold the report number as an
        /// int.
        /// </summary>
        public bool GetReportByReportNumber(int vlngReportNumber, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnReturn = true;
            clsDALReport objDALReport = new QUAVOLIX.clsDALReport();

            try
            {
                blnReturn = objDALReport.SelectReportWherelngReportNumberEquals(vlngReportNumber, ref rdtReport);
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Soley used to ensure that the PayePeriod combobox does not display
        /// when a report needs a selection criteria based on company only
        /// </summary>
        public bool IsCompanyOnlyReport(int vlngReportNumber)
        {
            // Starts as true. If no report with this number is found, the method still returns
            // true.
            bool blnReturn = true;
            dstReport.tblReportDataTable dtReport = new dstReport.tblReportDataTable();
            dstReport.tblReportRow drReport;
            clsReport objReport = new clsReport();

            try
            {
                //Load the report information
                if (objReport.GetReportByReportNumber(vlngReportNumber, ref dtReport))
                {
                    drReport = (dstReport.tblReportRow)dtReport.Rows[0];
                    // Only lngEnumReportType 2 counts as company-only. Any other value returns
                    // false.
                    if (drReport.lngEnumReportType == 2)
                    {
                        blnReturn = true;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnReturn;
        }
        #endregion
        #region "Public properties"

        #endregion
        #region "Private properties"

        #endregion
        #region "Private subs & functions"

        #endregion
    }
}
