/*
 * Acts as a business-layer front for temporary new-record rows: each call makes a new
 * clsDALTempNewRecord, forwards to it and returns its success flag, rethrowing any exception.
 * Writes are gated by clsTempNewRecordValidate, and SaveRow routes through this class's own
 * InsertRow or UpdateRow, so that gate applies on both paths. The class also selects rows by
 * integer update or process state, reads a summary view by process state and company, and sets
 * those two state columns directly. It builds a display description for a company or employee key,
 * first from a temp record and then from the stored company or employee row.
 */
using DORVAVO.Datasets.Standard;
using DORVAVO;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;


/// <summary>
/// Summary description for clsTempNewRecord
/// </summary>
namespace BRASAVEL
{
    public class clsTempNewRecord
    {
        // ***************************************************************

        public Boolean SetRowDefaults(ref dstTempNewRecord.tblTempNewRecordRow rdrTempNewRecord)
        {
            // Fills a row with neutral values: zero for the web key and both state codes, empty
            // strings for the text columns, and the shared default date for dtmDownloaded. The key
            // lngPKTempNewRecord is not set here, so SaveRow's key test relies on the value the
            // row already has.
            bool blnSuccess = true;
            try
            {
                // After these assignments the listed columns are no longer DBNull, so their typed
                // properties can be read without the typed row throwing.
                rdrTempNewRecord.lngWebPrimaryKey = 0;
                rdrTempNewRecord.strEntityName = "";
                rdrTempNewRecord.strEntityDescription = "";
                rdrTempNewRecord.strRelatedEntityDescription = "";
                rdrTempNewRecord.strXMLData = "";
                rdrTempNewRecord.strDownloadedByUser = "";
                //No time exists for a date time value yet, so we must set a default time.
                rdrTempNewRecord.dtmDownloaded = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                // Zero is the starting value for both integer state columns. These are the same
                // integers that GetRowsByEnumUpdateState and GetRowsByEnumProcessState pass to the
                // data layer.
                rdrTempNewRecord.lngenmUpdateState = 0;
                rdrTempNewRecord.lngenmProcessState = 0;
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            // Returns true whenever every assignment completes. A failure leaves as an exception,
            // and any columns assigned before it stay changed on the row.
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean GetTempNewRecordRow(int vintPK, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Fills rdtTempNewRecord with the row for vintPK through the data layer; the flag
                // returned is the data layer's own.
                blnSuccess = clsDALTempNewRecord.SelectRow(vintPK, ref rdtTempNewRecord);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public bool GetTempNewRecordRows(ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // No filter is passed: the table receives whatever SelectRows returns, regardless
                // of the state columns; use the state queries below to narrow it.
                blnSuccess = clsDALTempNewRecord.SelectRows(ref rdtTempNewRecord);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean DeleteTempNewRecordRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Deletes one row by key with no validation or state check first.
                blnSuccess = clsDALTempNewRecord.DeleteRow(vintPK);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean DeleteTempNewRecordRows()
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Takes no key, filter or transaction, so it runs on its own and removes whatever
                // DeleteRows covers.
                blnSuccess = clsDALTempNewRecord.DeleteRows();
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean InsertRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            clsTempNewRecordValidate clsTempNewRecordValidate = new clsTempNewRecordValidate();
            try
            {
                // The insert proceeds only when validation passes. On failure the validator's
                // messages stay in rlsBLLMessage, false is returned and rintPKRowJustInserted
                // keeps its incoming value.
                if (clsTempNewRecordValidate.ValidateTempNewRecord(vdrTempNewRecord, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALTempNewRecord.InsertRow(vdrTempNewRecord, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean InsertRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord,
                                   ref int rintPKRowJustInserted,
                                   ref List<clsBLLMessage> rlsBLLMessage,
                                   ref SqlConnection rcnn,
                                   ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            clsTempNewRecordValidate clsTempNewRecordValidate = new clsTempNewRecordValidate();
            try
            {
                if (clsTempNewRecordValidate.ValidateTempNewRecord(vdrTempNewRecord, ref rlsBLLMessage))
                {
                    // Forwards the caller's connection and transaction by ref, so the insert is
                    // part of the caller's transaction; this class neither commits nor rolls back.
                    blnSuccess = clsDALTempNewRecord.InsertRow(vdrTempNewRecord, ref rintPKRowJustInserted,
                                                                ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean UpdateRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            clsTempNewRecordValidate clsTempNewRecordValidate = new clsTempNewRecordValidate();
            try
            {
                // Uses the same validation gate as inserts. The row's key is not checked here; the
                // data layer decides which stored row it matches.
                if (clsTempNewRecordValidate.ValidateTempNewRecord(vdrTempNewRecord, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALTempNewRecord.UpdateRow(vdrTempNewRecord);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean UpdateRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord,
                                    ref List<clsBLLMessage> rlsBLLMessage,
                                   ref SqlConnection rcnn,
                                   ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            clsTempNewRecordValidate clsTempNewRecordValidate = new clsTempNewRecordValidate();
            try
            {
                if (clsTempNewRecordValidate.ValidateTempNewRecord(vdrTempNewRecord, ref rlsBLLMessage))
                {
                    // Transactional update: rcnn and rtrn are handed on unchanged, so this write
                    // commits or rolls back with the caller's other work.
                    blnSuccess = clsDALTempNewRecord.UpdateRow(vdrTempNewRecord, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean SaveRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            try
            {
                // A key above zero means the row is updated, otherwise it is inserted: a key of 5
                // goes to UpdateRow and a key of 0 to InsertRow. Calling this class's own methods
                // means validation runs on both paths, and on the update path
                // rintPKRowJustInserted is never touched.
                if (vdrTempNewRecord.lngPKTempNewRecord > 0)
                {
                    blnSuccess = UpdateRow(vdrTempNewRecord, ref rlsBLLMessage);
                }
                else
                {
                    // Insert path: the row goes through InsertRow, which validates before any
                    // write and can return the new key in rintPKRowJustInserted.
                    blnSuccess = InsertRow(vdrTempNewRecord, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

        public Boolean SaveRow(dstTempNewRecord.tblTempNewRecordRow vdrTempNewRecord,
                                  ref int rintPKRowJustInserted,
                                  ref List<clsBLLMessage> rlsBLLMessage,
                                  ref SqlConnection rcnn,
                                  ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            try
            {
                // Makes the same choice as the plain SaveRow, but through the transactional
                // overloads, so either branch joins the caller's connection and transaction.
                if (vdrTempNewRecord.lngPKTempNewRecord > 0)
                {
                    blnSuccess = UpdateRow(vdrTempNewRecord, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrTempNewRecord, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean GetRowsByEnumUpdateState(int venm,
            ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // venm is a plain int rather than an enum type, so any integer is forwarded to the
                // data layer as is.
                blnSuccess = clsDALTempNewRecord.SelectByEnumUpdateState(venm, ref rdtTempNewRecord);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean GetRowsByEnumProcessState(int venm,
            ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Counterpart for the process state. It takes an int while
                // UpdateTempNewRecordProcessState takes SyncProcessState, so an enum value needs
                // an explicit cast to int before it is passed here.
                blnSuccess = clsDALTempNewRecord.SelectByEnumProcessState(venm, ref rdtTempNewRecord);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean GetTempNewRecordSummaryRowsByEnumProcessState(int venm,
            ref DORVAVO.Datasets.Extended.dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable rdtTempNewRecordSummary)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Fills the summary view table rather than the base table, filtered by process
                // state alone.
                blnSuccess = clsDALTempNewRecord.SelectTempNewRecordSummaryByEnumProcessState(venm, ref rdtTempNewRecordSummary);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean GetTempNewRecordSummaryRowsByEnumProcessStateAndWPKCompany(int venm, int lngWPKCompany,
            ref DORVAVO.Datasets.Extended.dstxTempNewRecordsSummary.vwTempNewRecordsSummaryDataTable rdtTempNewRecordSummary)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Reads the same summary view, also narrowed to one company. lngWPKCompany is an
                // int here, while the description helpers below take Int64 keys.
                blnSuccess = clsDALTempNewRecord.SelectTempNewRecordSummaryByEnumProcessStateAndWPKCompany(venm, lngWPKCompany, ref rdtTempNewRecordSummary);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public static string GetCompanyRelatedEntityDescription(Int64 lngWFKCompany)
        {
            // Static, so it can be called without an instance, but it creates its own
            // clsTempNewRecord, clsCompany and fresh tables on every call. The description comes
            // from a temp record first and from the stored company only as a fallback.
            clsTempNewRecord clsTempNewRecord = new clsTempNewRecord();
            dstTempNewRecord.tblTempNewRecordDataTable dtTempNewRecord = new dstTempNewRecord.tblTempNewRecordDataTable();
            clsCompany clsCompany = new clsCompany();
            DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable dtCompany = new DORVAVO.Datasets.Standard.dstCompany.tblCompanyDataTable();
            string strCompanyRelatedEntityDescription = "";
            try
            {
                // Looks for temp records with this web key and the entity name "Company". When the
                // lookup returns true, row 0 is read, so a true result must come with at least one
                // row, and the first row wins if several match.
                if (clsTempNewRecord.GetRowsByCompanyWebPrimaryKey(lngWFKCompany, ref dtTempNewRecord))
                {
                    strCompanyRelatedEntityDescription = dtTempNewRecord[0].strEntityDescription;
                }
                // An empty description from the temp record counts the same as no temp record, and
                // both fall through to the company table. For example, a temp row with an empty
                // strEntityDescription still leads to the strCompanyName lookup.
                if (strCompanyRelatedEntityDescription.Length == 0)
                {
                    // The Int64 key is narrowed to int for GetRowsByWPKCompany, so it must fit in
                    // int range to reach the intended company.
                    if (clsCompany.GetRowsByWPKCompany((int)lngWFKCompany, ref dtCompany))
                    {
                        strCompanyRelatedEntityDescription = dtCompany[0].strCompanyName;
                    }
                }
            }
            catch (SqlException exSQL)
            {
                // These catches only rethrow, and there is no success flag, so callers see either
                // a description string or an exception.
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                throw exDotNET;
            }
            // Returns an empty string when neither lookup produced a name.
            return strCompanyRelatedEntityDescription;
        }
        // ***************************************************************

        public static string GetEmployeeRelatedEntityDescription(Int64 lngWFKEmployee)
        {
            // Mirrors the company helper for employees: a temp record with entity name "Employee"
            // is tried first, then the stored employee row.
            clsTempNewRecord clsTempNewRecord = new clsTempNewRecord();
            dstTempNewRecord.tblTempNewRecordDataTable dtTempNewRecord = new dstTempNewRecord.tblTempNewRecordDataTable();
            clsEmployee clsEmployee = new clsEmployee();
            DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();
            string strEmployeeRelatedEntityDescription = "";
            try
            {
                // Row 0 of the temp lookup is used when it returns true, so the first matching
                // temp record decides the description.
                if (clsTempNewRecord.GetRowsByEmployeeWebPrimaryKey(lngWFKEmployee, ref dtTempNewRecord))
                {
                    strEmployeeRelatedEntityDescription = dtTempNewRecord[0].strEntityDescription;
                }
                if (strEmployeeRelatedEntityDescription.Length == 0)
                {
                    // As with companies, the Int64 key is narrowed to int before
                    // GetRowsByWPKEmployee is called.
                    if (clsEmployee.GetRowsByWPKEmployee((int)lngWFKEmployee, ref dtEmployee))
                    {
                        // The fallback is the surname, a comma with no space, then the forenames:
                        // surname A and forenames B C give "A,B C".
                        strEmployeeRelatedEntityDescription = dtEmployee[0].strSurname + "," +
                                                              dtEmployee[0].strForenames;
                    }
                }
            }
            catch (SqlException exSQL)
            {
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                throw exDotNET;
            }
            return strEmployeeRelatedEntityDescription;
        }
        // ***************************************************************

        public Boolean GetRowsByCompanyWebPrimaryKey(Int64 lngWebPrimaryKey, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // The literal "Company" is passed with the key, so it has to match the
                // strEntityName stored on company records for any row to be found.
                blnSuccess = clsDALTempNewRecord.SelectByWebPrimaryKeyAndEntityName(lngWebPrimaryKey,
                                                                                   "Company",
                                                                                    ref rdtTempNewRecord);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public Boolean GetRowsByEmployeeWebPrimaryKey(Int64 lngWebPrimaryKey, ref dstTempNewRecord.tblTempNewRecordDataTable rdtTempNewRecord)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Performs the same lookup as the company version but with the literal "Employee";
                // the data layer receives both the key and this name.
                blnSuccess = clsDALTempNewRecord.SelectByWebPrimaryKeyAndEntityName(lngWebPrimaryKey,
                                                                                    "Employee",
                                                                                     ref rdtTempNewRecord);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public bool UpdateTempNewRecordProcessState(int vlngPKTempNewRecord,
                                                    GalneRen.Payroll.Enums.SyncProcessState vlngenmProcessState)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Sets only the process state of one row by key, bypassing validation and the
                // full-row UpdateRow; the value is passed on as the enum type.
                blnSuccess = clsDALTempNewRecord.UpdateTempNewRecordProcessState(vlngPKTempNewRecord, vlngenmProcessState);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************
        public bool UpdateNewRecordUpdateState(int vlngPKTempNewRecord,
                                                    GalneRen.Payroll.Enums.SyncState vlngenmState)
        {
            bool blnSuccess = true;
            clsDALTempNewRecord clsDALTempNewRecord = new clsDALTempNewRecord();
            try
            {
                // Directly updates the update state of one row, taking SyncState rather than an
                // int. Like the process-state setter, it skips clsTempNewRecordValidate.
                blnSuccess = clsDALTempNewRecord.UpdateTempNewRecordUpdateState(vlngPKTempNewRecord, vlngenmState);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }

        // ***************************************************************

    }
}
