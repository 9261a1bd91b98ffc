/*
 * Business-layer wrapper for employee BFNI rows plus a CSV export of them. Each data method
 * creates a new clsDALEmployeeBFNI, forwards its arguments, and returns the DAL's bool. Insert and
 * update first run clsEmployeeBFNIValidate and reach the database only when it passes. SaveRow
 * picks insert or update from the row's key, and each write has a second overload that passes a
 * caller-owned connection and transaction straight through. The nested clsEmployeeBFNIExport turns
 * a list of field objects into CSV through its base class. Exceptions are always rethrown, so
 * false means either failed validation or a false result from the DAL.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using BRASAVEL;
using System.Windows.Forms;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, and each method builds its own DAL and validator objects, so no state carries
    /// from one call to the next.
    /// </summary>
    public class clsEmployeeBFNI
    {
        /// <summary>
        /// Writes one CSV from a list of export rows through the nested export class. The company
        /// name and message list go unchanged to BuildCSVFileFromList, and its bool becomes the
        /// result.
        /// </summary>
        public bool CreateEmployeeBFNICSV(List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields> rlstEmployeeBFNI,
                                          string vstrCompanyName, ref List<clsMessage> rlsMessage)
        {
            // Stays false unless the build runs, so an empty list returns false and no file is
            // written.
            bool result = false;
            clsEmployeeBFNIExport exportEmployeeBFNIExport = new clsEmployeeBFNIExport();
            try
            {
                // A null list throws a NullReferenceException here, which the catch below
                // rethrows.
                if (rlstEmployeeBFNI.Count > 0)
                {

                    // The 15 header names are the field class's property names without their type
                    // prefix, in the same order, from strStaffNo to decSecTToUELEarnings. A field
                    // added to or reordered in clsEmployeeBFNIExportFields needs the same change
                    // in this string.
                    result = exportEmployeeBFNIExport.BuildCSVFileFromList<clsEmployeeBFNIExport.clsEmployeeBFNIExportFields>
                         ("StaffNo,NICode,NIGross,NIEe,NIEr,NITotal,NIEeRebate,NIErRebate,NIEarnings,UpToLELEarnings,AboveUEL,NICodeOrder,LELtoPriTEarnings,PriTToSecTEarnings,SecTToUELEarnings ", rlstEmployeeBFNI, vstrCompanyName, ref rlsMessage);
                }
            }
            catch (Exception exc)
            {
                // Nothing is logged or turned into a message here; the exception goes to the
                // caller.
                throw exc;
            }

            return result;
        }

        /// <summary>
        /// Loads the row with key vintPK. The table goes by ref so the DAL's SelectRow can fill or
        /// replace it, and that call's bool is the result.
        /// </summary>
        public bool GetEmployeeBFNIRow(Int32 vintPK, ref DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {

            // The same flag pattern recurs in every method below: it starts true, and then it is
            // either set from the DAL or validator result, or an exception is thrown.
            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnRefreshSuccessful = sysclsDALEmployeeBFNI.SelectRow(vintPK, ref rdtEmployeeBFNI);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                // SqlException and all other exceptions are treated alike and both rethrown, so a
                // database error reaches the caller as an exception and not as a false return.
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Loads every row that the DAL's SelectRows returns, with no key or filter applied here.
        /// </summary>
        public bool GetEmployeeBFNIRows(ref DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnRefreshSuccessful = sysclsDALEmployeeBFNI.SelectRows(ref rdtEmployeeBFNI);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Deletes by key with no validation first; the result is DeleteRow's bool.
        /// </summary>
        public bool DeleteEmployeeBFNIRow(Int32 vintPK)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnRefreshSuccessful = sysclsDALEmployeeBFNI.DeleteRow(vintPK);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Takes no key or filter, so what is removed is decided entirely by the DAL's DeleteRows.
        /// </summary>
        public bool DeleteEmployeeBFNIRows()
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnRefreshSuccessful = sysclsDALEmployeeBFNI.DeleteRows();
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Validates, then inserts on the DAL's own connection. rintPKRowJustInserted is set only
        /// by the DAL insert, so after a failed validation it keeps whatever value the caller
        /// passed in.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
                        ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate sysclsValidate = new clsEmployeeBFNIValidate();

            try
            {
                // The message list goes by ref so the validator's messages reach the caller along
                // with the false result.
                if (sysclsValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    blnRefreshSuccessful = sysclsDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted);
                }
                else
                {
                    // A row that fails validation never reaches the database, and the reasons are
                    // in rlsBLLMessage.
                    blnRefreshSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Same as the InsertRow above, but the DAL works on rcnn and rtrn. Nothing here commits or
        /// rolls back, so the caller must end the transaction whichever value comes back, including
        /// after a validation failure.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
                        ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate sysclsValidate = new clsEmployeeBFNIValidate();

            try
            {
                if (sysclsValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    blnRefreshSuccessful = sysclsDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted
                                        , ref rcnn, ref rtrn);
                }
                else
                {
                    blnRefreshSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Validates, then updates on the DAL's own connection; no new key is produced, so there is
        /// no key out-parameter.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
                                    ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate sysclsValidate = new clsEmployeeBFNIValidate();

            try
            {
                if (sysclsValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    blnRefreshSuccessful = sysclsDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI);
                }
                else
                {
                    blnRefreshSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Transactional UpdateRow. The connection and transaction pass through by ref, and ending
        /// the transaction is left to the caller.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
                                   ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate sysclsValidate = new clsEmployeeBFNIValidate();

            try
            {
                if (sysclsValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    blnRefreshSuccessful = sysclsDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRefreshSuccessful = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Chooses update or insert from lngPKEmployeeBFNI. A value above zero updates the existing
        /// row, and zero or below inserts. Both paths validate through InsertRow or UpdateRow.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
                            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRefreshSuccessful = true;

            try
            {
                if (vdrEmployeeBFNI.lngPKEmployeeBFNI > 0)
                {
                    // On the update path rintPKRowJustInserted is not touched, so it holds a new
                    // key only after an insert. For example, a key of 0 calls InsertRow and sets
                    // it, while a key of 9 calls UpdateRow and leaves it unchanged.
                    blnRefreshSuccessful = UpdateRow(vdrEmployeeBFNI, ref rlsBLLMessage);
                }
                else
                {
                    blnRefreshSuccessful = InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Transactional SaveRow with the same key rule. It validates too and does not end the
        /// transaction.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
                        ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRefreshSuccessful = true;

            try
            {
                if (vdrEmployeeBFNI.lngPKEmployeeBFNI > 0)
                {
                    // Both branches hand rcnn and rtrn on, so insert and update share the caller's
                    // transaction.
                    blnRefreshSuccessful = UpdateRow(vdrEmployeeBFNI, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRefreshSuccessful = InsertRow(vdrEmployeeBFNI, 
                                        ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }

        /// <summary>
        /// Loads the rows whose employee foreign key equals vintFK, via the DAL's
        /// SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(Int32 vintFK,
                                  ref DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {

                blnRefreshSuccessful = sysclsDALEmployeeBFNI.SelectByFKEmployee(vintFK, 
                                  ref rdtEmployeeBFNI);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }
        /// <summary>
        /// Loads the rows whose LUNICode foreign key equals vintFK, via the DAL's
        /// SelectByFKLUNICode.
        /// </summary>
        public bool GetRowsByFKLUNICode(Int32 vintFK,
                                  ref DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {

                blnRefreshSuccessful = sysclsDALEmployeeBFNI.SelectByFKLUNICode(vintFK,
                                  ref rdtEmployeeBFNI);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }
        /// <summary>
        /// Deletes all rows for one employee key without validation; the result is
        /// DeleteByFKEmployee's bool.
        /// </summary>
        public bool DeleteRowsByFKEmployee(Int32 vintFK)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnRefreshSuccessful = sysclsDALEmployeeBFNI.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }
        /// <summary>
        /// Deletes all rows for one LUNICode key without validation; the result is
        /// DeleteByFKLUNICode's bool.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(Int32 vintFK)
        {

            bool blnRefreshSuccessful = true;
            clsDALEmployeeBFNI sysclsDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnRefreshSuccessful = sysclsDALEmployeeBFNI.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException excSQL)
            {
                blnRefreshSuccessful = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnRefreshSuccessful = false;
                throw exc;
            }
            return blnRefreshSuccessful;

        }
        /// <summary>
        /// Export helper derived from clsExport.clsExportFilefromDataTable. It fixes the output
        /// file name and the append flag before handing the work to the base class.
        /// </summary>
        public class clsEmployeeBFNIExport : clsExport.clsExportFilefromDataTable
        {
            #region properties

            /// <summary>
            /// One instance per CSV line; its 15 properties line up with the header string in
            /// CreateEmployeeBFNICSV.
            /// </summary>
            public class clsEmployeeBFNIExportFields
            {
                public string strStaffNo { get; set; }
                public string strNICode { get; set; }
                /// <summary>
                /// DefaultValue is metadata only and does not assign anything; numeric properties
                /// start at zero because of their type.
                /// </summary>
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decNIGross { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decNIEe { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decNIEr { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decNITotal { get; set; }
                /// <summary>
                /// This property and the next two are float, while the other amounts are decimal.
                /// </summary>
                [System.ComponentModel.DefaultValue(0.0)]
                public float dblNIEeRebate { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public float dblNIErRebate { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public float dblNIEarnings { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decUpToLELEarnings { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decAboveUEL { get; set; }
                [System.ComponentModel.DefaultValue(0)]
                public int intNICodeOrder { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decLELtoPriTEarnings { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decPriTToSecTEarnings { get; set; }
                [System.ComponentModel.DefaultValue(0.0)]
                public decimal decSecTToUELEarnings { get; set; }


                /// <summary>
                /// Gives the two string columns an empty string, not null, when the caller never
                /// sets them.
                /// </summary>
                public clsEmployeeBFNIExportFields()
                {
                    strStaffNo = "";
                    strNICode = "";
                }
            }

            #endregion properties
            public override bool ValidateField(string strFieldName, string strFieldValue, ref List<clsMessage> rlsMessage)
            {
                bool success = true;
                clsEmployeeBFNIValidate sysclsValidate = new clsEmployeeBFNIValidate();
                try
                {
                }
                catch (Exception exc)
                {
                    throw exc;
                }
                return success;
            }
            /// <summary>
            /// Overrides the base file writer and keeps every argument except the file name and the
            /// append flag.
            /// </summary>
            public override bool CreateCSVFile(string vstrColumnHeaders, string vstrData, string vstrPath, string vstrFileName, 
                                                string vstrCompanyName, bool vblnAppend, ref List<clsMessage> rlsMessage)
            {
                bool success = true;
                try
                {
                    // Whatever name the caller passed is replaced, so this export always writes
                    // EmployeeBFNI.csv under vstrPath.
                    vstrFileName = "EmployeeBFNI.csv";
                    // Forced to true whatever the caller asked for, so append is always the mode
                    // passed to the base writer.
                    vblnAppend = true;
                    // The base call's result is returned to the caller.
                    success = base.CreateCSVFile(vstrColumnHeaders, vstrData, vstrPath, vstrFileName, vstrCompanyName, vblnAppend, ref rlsMessage);
                }
                catch (Exception exc)
                {
                    throw exc;
                }
                return success;
            }
        }


    }
}
