/*
 * Business-layer wrapper around clsDALCompanyAutomatedReport for company automated report
 * settings. Each public method creates a fresh DAL object, forwards its arguments and returns the
 * DAL's boolean, so no state is kept between calls. InsertRow and UpdateRow first run
 * clsCompanyAutomatedReportValidate and stop with false when it fails, while SaveRow picks insert
 * or update from the row's key. Overloads taking a SqlConnection and SqlTransaction let a caller
 * group the write with its own work. The filtered select also adds display columns that turn
 * stored action and recipient enum numbers into text.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX.Datasets.Filter;
using QUAVOLIX.Datasets.Extended; 
using DraleRix.Payroll.EnumConversion; 

namespace OBROTOR 
{
    public class clsCompanyAutomatedReport {

        /// <summary>
        /// Loads rows matching the company key list, final/checking flags, pay frequency and
        /// section through the DAL, then appends display text to each row; vstrCompanyPKs is passed
        /// on as a single string, so its format is whatever the DAL expects.
        /// </summary>
        public bool GetCompanyAutomatedReportRows(ref dstxCompanyAutomatedReport.spxSelectCompanyAutomatedReportDataTable rdtCompanyAutomatedReport,
                                                  string vstrCompanyPKs,
                                                  bool vblnFinalReport,
                                                  bool vblnCheckingReport,
                                                  int vintFKLUPayFrequency,
                                                  int vintFKSection,
                                                  bool vblnSelectEitherFinalOrCheckingReport) { 
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsEnumConversion objclsEnumConversion = new clsEnumConversion(); 
            // Both locals are reused for every row and not reset between rows; the conversion
            // calls write into them by ref.
            string strActionName = "";
            string strRecipient = "";

            try {

                // The DAL result is stored, but the column additions and the loop below run
                // whatever it returns.
                blnSuccess = objclsDALCompanyAutomatedReport.SelectCompanyAutomatedReportRows(ref rdtCompanyAutomatedReport, 
                                                                                              vstrCompanyPKs, 
                                                                                              vblnFinalReport, 
                                                                                              vblnCheckingReport, 
                                                                                              vintFKLUPayFrequency,
                                                                                              vintFKSection,
                                                                                              vblnSelectEitherFinalOrCheckingReport);

                // These columns are not part of the typed table, so they are added after loading;
                // DataColumnCollection.Add throws DuplicateNameException if this table instance
                // already has them, for example when the same table is passed to this method a
                // second time.
                DataColumn drnActionName = new DataColumn("strActionName", Type.GetType("System.String"));
                rdtCompanyAutomatedReport.Columns.Add(drnActionName);

                DataColumn drnRecipient = new DataColumn("strRecipient", Type.GetType("System.String"));
                rdtCompanyAutomatedReport.Columns.Add(drnRecipient);

                // strStatus is only created here; nothing in this method writes to it, so it stays
                // DBNull on every row.
                DataColumn drnStatus = new DataColumn("strStatus", Type.GetType("System.String"));
                rdtCompanyAutomatedReport.Columns.Add(drnStatus);

                foreach (DataRow dr in rdtCompanyAutomatedReport.Rows) {

                    // The unboxing cast requires lngEnumAction to hold an Int32; a DBNull or any
                    // other type raises InvalidCastException, which the catch blocks below pass on
                    // to the caller.
                    objclsEnumConversion.GetGlobalAutomatedReportActionFromEnum((int)dr["lngEnumAction"], ref strActionName); 
                    dr["strActionName"] = strActionName; 

                    // A recipient is only looked up for the Email, Print and Fax actions; rows
                    // with any other action get an action name but keep strRecipient as DBNull.
                    if ((int)dr["lngEnumAction"] == (int)DraleRix.Reports.Enums.ReportEnums.enmAction.Email || (int)dr["lngEnumAction"] == (int)DraleRix.Reports.Enums.ReportEnums.enmAction.Print || (int)dr["lngEnumAction"] == (int)DraleRix.Reports.Enums.ReportEnums.enmAction.Fax) { 

                        // The stored recipient number is cast to ReportType before being converted
                        // to text, so it must hold an Int32 as well.
                        objclsEnumConversion.GetGlobalAutomatedReportRecipientFromEnum((DraleRix.Reports.Enums.ReportType)dr["lngenmRecipient"], ref strRecipient); 
                        dr["strRecipient"] = strRecipient; 

                    }

                }

            } catch (SqlException sqlExceptionError) {
                // Both catch blocks rethrow, so any database or conversion failure reaches the
                // caller as an exception rather than as a false result.
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fetches the single row whose primary key is vintPK into the caller's typed table through
        /// the DAL.
        /// </summary>
        public bool GetCompanyAutomatedReportRow(int vintPK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                blnSuccess = objclsDALCompanyAutomatedReport.SelectRow(vintPK, ref rdtCompanyAutomatedReport);
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Unfiltered overload: loads rows into the plain typed table and adds none of the display
        /// columns the filtered overload builds.
        /// </summary>
        public bool GetCompanyAutomatedReportRows(ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                blnSuccess = objclsDALCompanyAutomatedReport.SelectRows(ref rdtCompanyAutomatedReport);
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes one row by primary key; no validation runs first.
        /// </summary>
        public bool DeleteCompanyAutomatedReportRow(int vintPK) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                blnSuccess = objclsDALCompanyAutomatedReport.DeleteRow(vintPK);
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Takes no filter argument, so which rows are removed is decided entirely by the DAL's
        /// DeleteRows.
        /// </summary>
        public bool DeleteCompanyAutomatedReportRows() {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                blnSuccess = objclsDALCompanyAutomatedReport.DeleteRows();
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Validation gates the insert: when ValidateCompanyAutomatedReport returns false the DAL
        /// is never called, rintPKRowJustInserted keeps its incoming value, and whatever the
        /// validator added to rlsBLLMessage is what the caller gets back.
        /// </summary>
        public bool InsertRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage) {

            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsCompanyAutomatedReportValidate objclsCompanyAutomatedReportValidate = new clsCompanyAutomatedReportValidate();

            try {
                if (objclsCompanyAutomatedReportValidate.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage)) {
                    blnSuccess = objclsDALCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted);
                } else {
                    blnSuccess = false;
                }
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Same as the overload above, but rcnn and rtrn are forwarded by ref to the DAL; this
        /// method never opens, commits or rolls them back, so the caller owns that lifecycle.
        /// </summary>
        public bool InsertRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsCompanyAutomatedReportValidate objclsCompanyAutomatedReportValidate = new clsCompanyAutomatedReportValidate();

            try {
                if (objclsCompanyAutomatedReportValidate.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage)) {
                    blnSuccess = objclsDALCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                } else {
                    blnSuccess = false;
                }
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Validates and then updates the row; if validation fails it returns false without
        /// touching the database.
        /// </summary>
        public bool UpdateRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref List<clsBLLMessage> rlsBLLMessage) {

            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsCompanyAutomatedReportValidate objclsCompanyAutomatedReportValidate = new clsCompanyAutomatedReportValidate();

            try {
                if (objclsCompanyAutomatedReportValidate.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage)) {
                    blnSuccess = objclsDALCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport);
                } else {
                    blnSuccess = false;
                }
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the same validation gate, with rcnn and rtrn forwarded
        /// so the change commits or rolls back together with the caller's other work.
        /// </summary>
        public bool UpdateRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
            clsCompanyAutomatedReportValidate objclsCompanyAutomatedReportValidate = new clsCompanyAutomatedReportValidate();

            try {
                if (objclsCompanyAutomatedReportValidate.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage)) {
                    blnSuccess = objclsDALCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport, ref rcnn, ref rtrn);
                } else {
                    blnSuccess = false;
                }
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Chooses between update and insert from the row's own key: lngPKCompanyAutomatedReport 5
        /// updates row 5, while 0 or a negative value inserts. Unlike InsertRow and UpdateRow, no
        /// validator runs on this path, so rlsBLLMessage is neither read nor changed.
        /// </summary>
        public bool SaveRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                if (vdrCompanyAutomatedReport.lngPKCompanyAutomatedReport > 0) {
                    blnSuccess = objclsDALCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport);
                } else {
                    // Only this branch passes rintPKRowJustInserted on to the DAL; after an update
                    // it keeps the caller's value.
                    blnSuccess = objclsDALCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted);
                }
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional SaveRow with the same key rule and no validation; rcnn and rtrn go to
        /// whichever DAL call the key selects.
        /// </summary>
        public bool SaveRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn,
                            ref SqlTransaction rtrn) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                if (vdrCompanyAutomatedReport.lngPKCompanyAutomatedReport > 0) {
                    blnSuccess = objclsDALCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport, ref rcnn, ref rtrn);
                } else {
                    blnSuccess = objclsDALCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Loads every row linked to the company key vintFK into the caller's table through the
        /// DAL.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                blnSuccess = objclsDALCompanyAutomatedReport.SelectByFKCompany(vintFK, ref rdtCompanyAutomatedReport);
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }
            return blnSuccess;
        }

        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }
            return blnSuccess;
        }
          
        /// <summary>
        /// Deletes the rows linked to company vintFK; no overload takes a connection or
        /// transaction, so this call cannot join a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                blnSuccess = objclsDALCompanyAutomatedReport.DeleteByFKCompany(vintFK);
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the rows linked to pay frequency vintFK through the DAL; like the other deletes
        /// it skips validation and has no transactional overload.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK) {
            bool blnSuccess = true;
            clsDALCompanyAutomatedReport objclsDALCompanyAutomatedReport = new clsDALCompanyAutomatedReport();

            try {
                blnSuccess = objclsDALCompanyAutomatedReport.DeleteByFKLUPayFrequency(vintFK);
            } catch (SqlException sqlExceptionError) {
                blnSuccess = false;
                throw sqlExceptionError;
            } catch (Exception exceptionError) {
                blnSuccess = false;
                throw exceptionError;
            }

            return blnSuccess;
        }

    }
}
