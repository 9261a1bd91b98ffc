/*
 * Business-layer wrapper for employee BF records: the outer class passes reads, deletes and writes
 * to a new clsDALEmployeeBF on each call, and the nested export class turns a list of field
 * objects into a CSV file. InsertRow and UpdateRow run clsEmployeeBFValidate first and touch the
 * database only when it passes, while SaveRow skips validation and picks insert or update from the
 * primary key. Each write has an overload taking a connection and transaction by reference so the
 * caller can group several writes. No state is kept between calls, and exceptions are rethrown to
 * the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.IO;
using GalneRen.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists.Table;

namespace BRASAVEL
{
    #region "Class "clsEmployeeBF""
    /// <summary>
    /// Holds no fields, so a new instance behaves the same as an existing one; each method builds
    /// its own DAL and validator objects.
    /// </summary>
    public class clsEmployeeBF
    {
        #region "Export Employee BF"
        /// <summary>
        /// Specialises the generic data-table exporter for employee BF rows by overriding field
        /// validation and CSV file creation.
        /// </summary>
        public class clsEmployeeBFExport : clsExport.clsExportFilefromDataTable
        {
            /// <summary>
            /// One CSV line per instance; the property names, in declared order and with type
            /// prefixes dropped, are the header names used in CreateEmployeeBFCSV.
            /// </summary>
            public class clsEmployeeBFExportFields
            {
                public string strStaffNo { get; set; }

                /// <summary>
                /// DefaultValue is metadata only and assigns nothing; the numeric properties
                /// already start at zero as value-type defaults.
                /// </summary>
                [System.ComponentModel.DefaultValue(0)]
                public int lngTaxWM { get; set; }

                /// <summary>
                /// These are single-precision floats, so a value such as 1234567.89 keeps only
                /// about seven significant digits once stored here.
                /// </summary>
                [System.ComponentModel.DefaultValue(0d)]
                public float dblGP { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblTaxGrs { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblTax { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblNetPay { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblRound { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblSSP { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblSMP { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblSMPReclaim { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblSAP { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblSAPReclaim { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblOSPP { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblOSPPReclaim { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblSloan { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblWFTC { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblHolidayCreditsAccrued { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblHolidayCreditsTaken { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblHolidayCreditsGPPerc { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblSharedPL { get; set; }

                [System.ComponentModel.DefaultValue(0d)]
                public float dblSharedPLReclaim { get; set; }

                /// <summary>
                /// Starting the staff number at an empty string means a field object with no staff
                /// number set carries "" rather than null into the export.
                /// </summary>
                public clsEmployeeBFExportFields()
                {
                    this.strStaffNo = "";
                }
            }

            #region "Validate Field"
            /// <summary>
            /// Creates a validator but runs no checks in its try block, so it returns true for
            /// every field name and value and leaves rlsMessage as passed.
            /// </summary>
            public override bool ValidateField(string strFieldName, string strFieldValue, ref List<clsMessage> rlsMessage)
            {
                //Method Variables
                bool blnValid = true;
                //Object Declarations
                clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();
                try
                {

                }
                catch (Exception err)
                {
                    throw (err);
                }

                return blnValid;


            }
            #endregion

            #region "Create CSV File"
            /// <summary>
            /// Replaces the caller's file name and append flag before delegating, so every call
            /// targets EmployeeBF.csv with append set; vstrPath and vstrCompanyName pass through
            /// unchanged.
            /// </summary>
            public override bool CreateCSVFile(string vstrColumnHeaders, string vstrData, string vstrPath, string vstrFileName, string vstrCompanyName,
                                                bool vblnAppend, ref List<clsMessage> rlsMessage)
            {
                //Method Variables
                bool blnValid = true;
                try
                {
                    // Fixed name: whatever vstrFileName arrived with is discarded for this call.
                    vstrFileName = "EmployeeBF.csv";
                    vblnAppend = true;
                    // The base call's return value is not captured, so this override returns true
                    // unless the base throws; any messages the base adds to rlsMessage still reach
                    // the caller through the reference.
                    base.CreateCSVFile(vstrColumnHeaders, vstrData, vstrPath, vstrFileName, vstrCompanyName, vblnAppend, ref rlsMessage);
                }
                catch (Exception err)
                {
                    throw (err);
                }

                return blnValid;
            }
            #endregion

        }
        #endregion
        /// <summary>
        /// Writes the list as a CSV through BuildCSVFileFromList with a fixed header line. An empty
        /// list returns false without building a file, and a null list throws
        /// NullReferenceException at the Count check, which is then rethrown.
        /// </summary>
        public bool CreateEmployeeBFCSV(List<clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields> rlstEmployeeBF, string vstrCompanyName, ref List<clsMessage> rlsMessage)
        {
            //Method Variables
            bool blnValid = false;
            
            //Object Declaration
            clsEmployeeBF.clsEmployeeBFExport objEmployeeBFExport = new clsEmployeeBFExport();

            try
            {
                if (rlstEmployeeBF.Count > 0)
                {

                    // The 21 header names are the export field property names with their type
                    // prefixes removed, in declaration order; adding or reordering a property in
                    // clsEmployeeBFExportFields needs the same change here.
                    blnValid = objEmployeeBFExport.BuildCSVFileFromList(
                            "StaffNo,TaxWM,GP,TaxGrs,Tax,NetPay,Round,SSP,SMP,SMPReclaim,SAP,SAPReclaim,OSPP,OSPPReclaim,Sloan,WFTC,HolidayCreditsAccrued,HolidayCreditsTaken,HolidayCreditsGPPerc,SharedPL,SharedPLReclaim",
                            rlstEmployeeBF, vstrCompanyName, ref rlsMessage);


                
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnValid;
        }
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK through the DAL's SelectRow;
        /// the result is whatever the DAL returns, and SQL or other exceptions propagate with their
        /// type unchanged.
        /// </summary>
        public bool GetEmployeeBFRow(int vintPK, ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            try
            {
                blnValid = objDALEmployeeBF.SelectRow(vintPK, ref rdtEmployeeBF);
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }

        /// <summary>
        /// Same as GetEmployeeBFRow but without a key, using SelectRows to fill the passed table.
        /// </summary>
        public bool GetEmployeeBFRows(ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            try
            {
                blnValid = objDALEmployeeBF.SelectRows(ref rdtEmployeeBF);
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }

        /// <summary>
        /// Deletes one row by key through the DAL and returns its result.
        /// </summary>
        public bool DeleteEmployeeBFRow(int vintPK)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            try
            {
                blnValid = objDALEmployeeBF.DeleteRow(vintPK);
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }

        /// <summary>
        /// Takes no key, unlike DeleteEmployeeBFRow; which rows are removed is decided by the DAL's
        /// DeleteRows.
        /// </summary>
        public bool DeleteEmployeeBFRows()
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            try
            {
                blnValid = objDALEmployeeBF.DeleteRows();
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }



        /// <summary>
        /// Validation runs before any database call: if ValidateEmployeeBF returns false, nothing
        /// is inserted, the method returns false, and the reasons are whatever the validator added
        /// to rlsBLLMessage. rintPKRowJustInserted goes by reference to the DAL's InsertRow and
        /// keeps the caller's value when validation fails.
        /// </summary>
        public bool InsertRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();
            try
            {
                //Validate Entry
                if (objValidate.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    blnValid = objDALEmployeeBF.InsertRow(vdrEmployeeBF, 
                        ref rintPKRowJustInserted);
                }
                else
                {
                    blnValid = false;
                }
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }

        /// <summary>
        /// Same flow as the other InsertRow, but the insert runs on the caller's connection and
        /// transaction; this method neither commits nor rolls back, so after a failed validation
        /// the caller decides what happens to the open transaction.
        /// </summary>
        public bool InsertRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();
            try
            {
                //Validate Entry
                if (objValidate.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    blnValid = objDALEmployeeBF.InsertRow(vdrEmployeeBF,
                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnValid = false;
                }
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }



        /// <summary>
        /// Validates first and calls the DAL's UpdateRow only on success; a failed validation
        /// returns false with no database call.
        /// </summary>
        public bool UpdateRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();
            try
            {
                //Validate Entry
                if (objValidate.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    blnValid = objDALEmployeeBF.UpdateRow(vdrEmployeeBF);
                }
                else
                {
                    blnValid = false;
                }
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }

        /// <summary>
        /// Transactional form of UpdateRow; as with InsertRow, committing or rolling back rcnn and
        /// rtrn is left to the caller.
        /// </summary>
        public bool UpdateRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();
            try
            {
                //Validate Entry
                if (objValidate.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    blnValid = objDALEmployeeBF.UpdateRow(vdrEmployeeBF, ref rcnn, ref rtrn);
                }
                else
                {
                    blnValid = false;
                }
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }


        /// <summary>
        /// Chooses the operation from the row's primary key: an lngPKEmployeeBF of 42 updates that
        /// row, while 0 or a negative value inserts a new one. Unlike InsertRow and UpdateRow it
        /// does not call ValidateEmployeeBF, and rlsBLLMessage is not used.
        /// </summary>
        public bool SaveRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
         
            try
            {
                // On the update branch rintPKRowJustInserted is not passed anywhere, so it keeps
                // whatever value the caller supplied.
                if (vdrEmployeeBF.lngPKEmployeeBF > 0)
                {
                    blnValid = objDALEmployeeBF.UpdateRow(vdrEmployeeBF);
                }
                else
                {
                    blnValid = objDALEmployeeBF.InsertRow(vdrEmployeeBF, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }

        /// <summary>
        /// Same key-based choice as the other SaveRow, run on the caller's connection and
        /// transaction and also without validation.
        /// </summary>
        public bool SaveRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();

            try
            {
                if (vdrEmployeeBF.lngPKEmployeeBF > 0)
                {
                    blnValid = objDALEmployeeBF.UpdateRow(vdrEmployeeBF, ref rcnn, ref rtrn);
                }
                else
                {
                    blnValid = objDALEmployeeBF.InsertRow(vdrEmployeeBF, ref rintPKRowJustInserted, 
                        ref rcnn, ref rtrn);
                }
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }


        /// <summary>
        /// Fills the passed table with the rows linked to the employee key vintFK, through the
        /// DAL's SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            try
            {
                blnValid = objDALEmployeeBF.SelectByFKEmployee(vintFK, ref rdtEmployeeBF);
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }

        /// <summary>
        /// Deletes through the DAL by the employee key vintFK; the result is the DAL's own boolean.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            //Method Variables
            bool blnValid = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            try
            {
                blnValid = objDALEmployeeBF.DeleteByFKEmployee(vintFK);
            
            }
            catch (SqlException err)
            {
                blnValid = false;
                throw (err);
            }
            catch (Exception err)
            {
                blnValid = false;
                throw (err);
            }
            return blnValid;
        }

    }
    #endregion
}
