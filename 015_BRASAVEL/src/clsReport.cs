/*
 * Business-layer access to the report table. Each method creates a new clsDALReport, forwards its
 * arguments to the matching data-access call and returns that call's boolean, with results handed
 * back through ref data tables or ref values. Inserts and updates first run
 * clsReportValidate.ValidateReport, which puts its messages into the caller's list, and reach the
 * database only when it returns true. SaveRow picks update or insert from the row's key, and the
 * overloads that take a connection and transaction pass them through so the write joins the
 * caller's transaction. Lookup helpers read the first returned row to get a key, a report number,
 * a payslip type or a company-only flag.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using GalneRen.Reports.Enums;
namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so no state is kept between calls and methods can be called on any new
    /// instance in any order.
    /// </summary>
    public class clsReport
    {

        /// <summary>
        /// Loads the row whose key is vintPK into rdtReport through clsDALReport.SelectRow;
        /// GetReportNumberFromReportPK builds on this method.
        /// </summary>
        public bool GetReportRow(int vintPK, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            // A new data-access object is built on every call; no method shares one with another.
            var scoReport = new clsDALReport(); // object supplied by DBIO

            try
            {
                // The data layer's boolean becomes this method's result directly; a false return
                // is passed on as it is and not turned into a message.
                blnSuccess = scoReport.SelectRow(vintPK, ref rdtReport);
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                // Because exceptions are rethrown, callers see database errors as exceptions and
                // never as a false return; false comes only from the data layer or from
                // validation.
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }




        /// <summary>
        /// Fills rdtReport with report rows through SelectRows; the table is passed by ref, so the
        /// data layer may fill or replace the caller's table.
        /// </summary>
        public bool GetReportRows(ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO

            try
            {
                blnSuccess = scoReport.SelectRows(ref rdtReport);
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }




        /// <summary>
        /// Removes the row with key vintPK; no validation or message list is involved, so the
        /// return value is the caller's only sign of the outcome.
        /// </summary>
        public bool DeleteReportRow(int vintPK)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO

            try
            {
                blnSuccess = scoReport.DeleteRow(vintPK);
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }




        /// <summary>
        /// Passes no key or filter to DeleteRows, so which rows are removed is decided wholly by
        /// the data layer.
        /// </summary>
        public bool DeleteReportRows()
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO

            try
            {
                blnSuccess = scoReport.DeleteRows();
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }




        /// <summary>
        /// Validates vdrReport first and inserts only when ValidateReport returns true; when
        /// validation fails, rintPKRowJustInserted is not touched by this method.
        /// </summary>
        public bool InsertRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO
            // The validator is created per call and adds any messages to the caller's list rather
            // than a list of its own.
            var scoReportValidate = new clsReportValidate();

            try
            {
                // check the data is valid
                if (scoReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    // Reached only after validation passed; the data layer receives
                    // rintPKRowJustInserted by ref, and SaveRow hands that value back to its own
                    // caller.
                    blnSuccess = scoReport.InsertRow(vdrReport, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is reported as false with its reasons left in
                    // rlsBLLMessage, and no database call is made.
                    blnSuccess = false;
                }
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same validation gate as the other InsertRow, but the insert runs on the caller's
        /// connection and transaction; this method neither opens, commits nor closes them, so the
        /// insert stands or falls with the caller's other work.
        /// </summary>
        public bool InsertRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO
            var scoReportValidate = new clsReportValidate();

            try
            {
                // check the data is valid
                if (scoReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    // rcnn and rtrn are passed on by ref, so any change the data layer makes to
                    // them is seen by the caller.
                    blnSuccess = scoReport.InsertRow(vdrReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }




        /// <summary>
        /// Validates and then updates the existing row that the key inside vdrReport identifies;
        /// nothing is returned but the boolean, since the row already has its key.
        /// </summary>
        public bool UpdateRow(dstReport.tblReportRow vdrReport,
          ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO
            var scoReportValidate = new clsReportValidate();

            try
            {
                if (scoReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    // Runs only after validation succeeds, so a row that fails ValidateReport
                    // never reaches the database.
                    blnSuccess = scoReport.UpdateRow(vdrReport);
                }
                else
                {
                    blnSuccess = false;
                }
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Version of UpdateRow that sends the update through the caller's connection and
        /// transaction after the same validation step.
        /// </summary>
        public bool UpdateRow(dstReport.tblReportRow vdrReport,
          ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO
            var scoReportValidate = new clsReportValidate();

            try
            {
                if (scoReportValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnSuccess = scoReport.UpdateRow(vdrReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }




        /// <summary>
        /// lngPKReport above zero means update, otherwise insert. Like InsertRow and UpdateRow,
        /// which it calls, this runs ValidateReport, and any messages go into rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            // Example: a row with lngPKReport 17 goes to UpdateRow and rintPKRowJustInserted stays
            // as the caller set it; a row with lngPKReport 0 or below goes to InsertRow, which
            // passes rintPKRowJustInserted on to the data layer for the new key.
            try
            {
                // check if it must be an Insert or Update
                if (vdrReport.lngPKReport > 0)
                {
                    // it must be an Update
                    blnSuccess = UpdateRow(vdrReport, ref rlsBLLMessage);
                }
                else
                {
                    // it must be an Insert
                    blnSuccess = InsertRow(vdrReport, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Chooses update or insert by lngPKReport just like the other SaveRow and also
        /// validates, using the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            // Both branches stay inside the caller's transaction: a row with key 5 is updated,
            // while a row with key 0 is inserted and its new key comes back through
            // rintPKRowJustInserted.
            try
            {
                // check if it must be an Insert or Update
                if (vdrReport.lngPKReport > 0)
                {
                    // it must be an Update
                    blnSuccess = UpdateRow(vdrReport, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // it must be an Insert
                    blnSuccess = InsertRow(vdrReport, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Passes vintFK to SelectByFKReportMessage and returns its result, with the matching rows
        /// placed in rdtReport.
        /// </summary>
        public bool GetRowsByFKReportMessage(int vintFK,
          ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO

            try
            {
                blnSuccess = scoReport.SelectByFKReportMessage(vintFK, ref rdtReport);
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }




        /// <summary>
        /// Deletes through DeleteByFKReportMessage with the same kind of key that
        /// GetRowsByFKReportMessage reads by, so the two can be paired to inspect rows before
        /// removing them.
        /// </summary>
        public bool DeleteRowsByFKReportMessage(int vintFK)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO

            try
            {
                blnSuccess = scoReport.DeleteByFKReportMessage(vintFK);
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Looks up a report by name and writes the first row's lngPKReport into rlngPKReport; when
        /// the select returns false, rlngPKReport keeps the value the caller passed in.
        /// </summary>
        public bool GetPKFromReportName(ref dstReport.tblReportDataTable rdtReport, string vstrReportName, ref int rlngPKReport)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO

            try
            {

                blnSuccess = scoReport.SelectPKFromReportName(ref rdtReport, vstrReportName);
                if (blnSuccess)
                {
                    // Only row 0 is read, so if several rows share the name, the first one in the
                    // table is used; the table must hold at least one row whenever the select
                    // returned true.
                    dstReport.tblReportRow dr = (dstReport.tblReportRow)rdtReport.Rows[0];
                    rlngPKReport = dr.lngPKReport;
                }
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Goes through GetReportRow on a new clsReport rather than calling the data layer
        /// directly, then copies lngReportNumber from the first row; if that lookup returns false,
        /// this returns false and rlngReportNumber is unchanged.
        /// </summary>
        public bool GetReportNumberFromReportPK(int vlngPKReport, ref int rlngReportNumber)
        {
            bool blnSuccess = true;
            clsReport scoReport = new clsReport();

            try
            {
                // A fresh table on each call keeps rows from earlier lookups out of the result.
                dstReport.tblReportDataTable dt = new dstReport.tblReportDataTable();

                if (scoReport.GetReportRow(vlngPKReport, ref dt))
                {
                    dstReport.tblReportRow dr = (dstReport.tblReportRow)dt.Rows[0];
                    rlngReportNumber = dr.lngReportNumber;
                }
                else
                    blnSuccess = false;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Calls the same data-layer select as GetReportByReportNumber, but passes a ReportID value
        /// instead of an int.
        /// </summary>
        public bool GetReportWherelngReportNumberEqualsRows(ReportID vlngReportNumber, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport(); // object supplied by DBIO

            try
            {
                blnSuccess = scoReport.SelectReportWherelngReportNumberEquals(vlngReportNumber, ref rdtReport);
            }

            catch (SqlException ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Maps the report stored under key vlngFKPayslipReport to a ReportPayslipType from its
        /// lngReportNumber; the answer comes back through rlngenmReportPayslipType, and the method
        /// returns true on every path that does not throw.
        /// </summary>
        public bool GetReportEnumByReportKey(int vlngFKPayslipReport,
          ref ReportPayslipType rlngenmReportPayslipType)
        {
            bool blnSuccess = true;
            var scoReport = new clsDALReport();
            dstReport.tblReportDataTable dtReport = new dstReport.tblReportDataTable();
            // new ReportPayslipType() is the enum's zero value, which is what the caller receives
            // when SelectRow returns false.
            ReportPayslipType lngenmReportPayslipType = new ReportPayslipType();

            try
            {
                // SelectRow is called on the data layer directly, so no validation runs, and only
                // the first row's report number is examined.
                if (scoReport.SelectRow(vlngFKPayslipReport, ref dtReport))
                {
                    // Each listed payslip report number maps to one payslip type; for example a
                    // row whose lngReportNumber equals ReportID.PayslipAdvisorEnhancedV2 yields
                    // ReportPayslipType.AdvisorEnhanced.
                    switch (dtReport[0].lngReportNumber)
                    {
                        case (int)ReportID.PayslipStaffBasicV2:
                            lngenmReportPayslipType = ReportPayslipType.StaffBasic;
                            break;
                        case (int)ReportID.PayslipStaffStandardV2:
                            lngenmReportPayslipType = ReportPayslipType.StaffStandard;
                            break;
                        case (int)ReportID.PayslipStaffStandardSplitV2:
                            lngenmReportPayslipType = ReportPayslipType.StaffStandardSplit;
                            break;
                        case (int)ReportID.PayslipStaffEnhancedSplitV2:
                            lngenmReportPayslipType = ReportPayslipType.StaffEnhancedSplit;
                            break;
                        case (int)ReportID.PayslipStaffEnhancedV2:
                            lngenmReportPayslipType = ReportPayslipType.StaffEnhanced;
                            break;
                        case (int)ReportID.PayslipStaffContractV2:
                            lngenmReportPayslipType = ReportPayslipType.StaffContract;
                            break;
                        case (int)ReportID.PayslipTerminatedStaffContractV2:
                            lngenmReportPayslipType = ReportPayslipType.StaffContract;
                            break;
                        case (int)ReportID.PayslipAdvisorBasicV2:
                            lngenmReportPayslipType = ReportPayslipType.AdvisorBasic;
                            break;
                        case (int)ReportID.PayslipAdvisorContractV2:
                            lngenmReportPayslipType = ReportPayslipType.AdvisorContract;
                            break;
                        case (int)ReportID.PayslipAdvisorEnhancedSplitV2:
                            lngenmReportPayslipType = ReportPayslipType.AdvisorEnhancedSplit;
                            break;
                        case (int)ReportID.PayslipAdvisorStandardV2:
                            lngenmReportPayslipType = ReportPayslipType.AdvisorStandard;
                            break;
                        case (int)ReportID.PayslipAdvisorStandardSplitV2:
                            lngenmReportPayslipType = ReportPayslipType.AdvisorStandardSplit;
                            break;
                        case (int)ReportID.PayslipAdvisorEnhancedV2:
                            lngenmReportPayslipType = ReportPayslipType.AdvisorEnhanced;
                            break;
                        case (int)ReportID.PayslipAdvisorContractLightV2:
                            lngenmReportPayslipType = ReportPayslipType.AdvisorContractLight;
                            break;
                        case (int)ReportID.PayslipTerminatedStaffBasicV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedStaffBasic;
                            break;
                        case (int)ReportID.PayslipTerminatedStaffStandardV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedStaffStandard;
                            break;
                        case (int)ReportID.PayslipTerminatedStaffEnhancedV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedStaffEnhanced;
                            break;
                        case (int)ReportID.PayslipTerminatedAdvisorBasicV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedAdvisorBasic;
                            break;
                        case (int)ReportID.PayslipTerminatedAdvisorStandardV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedAdvisorStandard;
                            break;
                        case (int)ReportID.PayslipTerminatedAdvisorEnhancedV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedAdvisorEnhanced;
                            break;
                        case (int)ReportID.PayslipTerminatedStaffStandardSplitV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedStaffStandardSplit;
                            break;
                        case (int)ReportID.PayslipTerminatedAdvisorStandardSplitV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedAdvisorStandardSplit;
                            break;
                        case (int)ReportID.PayslipTerminatedStaffEnhancedSplitV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedStaffEnhancedSplit;
                            break;
                        case (int)ReportID.PayslipTerminatedAdvisorEnhancedSplitV2:
                            lngenmReportPayslipType = ReportPayslipType.TerminatedAdvisorEnhancedSplit;
                            break;
                        // Any report number not listed, non-payslip reports included, falls back
                        // to StaffBasic instead of raising an error, so the result alone does not
                        // show whether a case matched.
                        default:
                            lngenmReportPayslipType = ReportPayslipType.StaffBasic;
                            break;
                    }
                }
            }

            catch (Exception ex)
            {
                // pass the exception up the call stack

                throw ex;
            }
            finally
            {
                // Assigned in finally so the ref output is set on every path, even when an
                // exception is passing up; the caller then gets either the zero value or the type
                // mapped so far.
                rlngenmReportPayslipType = lngenmReportPayslipType;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Passes an int report number straight to SelectReportWherelngReportNumberEquals;
        /// IsCompanyOnlyReport relies on this method for its lookup.
        /// </summary>
        public bool GetReportByReportNumber(int vlngReportNumber, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnSuccess = true;
            var objDALReport = new clsDALReport();

            try
            {
                blnSuccess = objDALReport.SelectReportWherelngReportNumberEquals(vlngReportNumber, ref rdtReport);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Looks up a report by report number through GetReportByReportNumber and returns whether
        /// its lngEnumReportType equals ReportType.Company.
        /// </summary>
        public bool IsCompanyOnlyReport(int vlngReportNumber)
        {
            bool blnSuccess = true;
            dstReport.tblReportDataTable dtReport = new dstReport.tblReportDataTable();
            dstReport.tblReportRow drReport;
            clsReport objReportBLL = new clsReport();

            try
            {
                if (objReportBLL.GetReportByReportNumber(vlngReportNumber, ref dtReport))
                {
                    // Only the first row is checked; other rows with the same report number are
                    // not compared.
                    drReport = (dstReport.tblReportRow)dtReport.Rows[0];

                    // report type of 2 is a 'Company only' report
                    if (drReport.lngEnumReportType == (int)ReportType.Company)
                        blnSuccess = true;
                    else
                        blnSuccess = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccess;
        }

    } // end of class clsReport
} // end of namespace BRASAVEL
