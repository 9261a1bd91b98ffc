using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Class for LUTaxYear Business Logic
    /// </summary>
    public class clsLUTaxYear
    {

        #region CRUD

        /// <summary>
        /// GetLUTaxYearRow selects a row for the primary key from the LUTaxYear table
        /// </summary>
        /// <param name="vintPK">int</param>
        /// <param name="rdtLUTaxYear">ref dstLUTaxYear.tblLUTaxYearDataTable</param>
        /// <returns>Boolean</returns>
        public bool GetLUTaxYearRow(int vintPK, ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
        {
            // blnRtn is returned only when nothing throws. Failures reach the caller as the
            // rethrown exception.
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            try
            {
                // This does not check whether the key exists. The outcome is the data layer's
                // result and whatever it loads into rdtLUTaxYear.
                blnRtn = objLUTaxYear.SelectRow(vintPK
                                , ref rdtLUTaxYear);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;

        }


        /// <summary>
        /// GetLUTaxYearRows selects all rows from the LUTaxYear table
        /// </summary>
        /// <param name="rdtLUTaxYear">ref dstLUTaxYear.tblLUTaxYearDataTable</param>
        /// <returns>Boolean</returns>
        public bool GetLUTaxYearRows(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear)
        {
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            try
            {
                // This loads all tax-year rows into the caller's table, which is passed by ref.
                blnRtn = objLUTaxYear.SelectRows(ref rdtLUTaxYear);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// DeleteLUTaxYearRow deletes a row for the primary key from the LUTaxYear table
        /// </summary>
        /// <param name="vintPK">int</param>
        /// <returns>Boolean</returns>
        public bool DeleteLUTaxYearRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            try
            {
                // There is no check here for rows that may still refer to this tax year. Any
                // constraint error surfaces as the rethrown SqlException.
                blnRtn = objLUTaxYear.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// DeleteLUTaxYearRows deletes all rows from the LUTaxYear table
        /// </summary>
        /// <returns>Boolean</returns>
        public bool DeleteLUTaxYearRows()
        {
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            try
            {
                // This removes every tax year in a single call, without validation.
                blnRtn = objLUTaxYear.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// InsertRow inserts a row in the LUTaxYear table
        /// </summary>
        /// <param name="vdrLUTaxYear">dstLUTaxYear.tblLUTaxYearRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool InsertRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This returns false when validation fails or when the data layer insert fails.
            // Validation failures also add entries to rlsBLLMessage.
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            clsLUTaxYearValidate objLUTaxYearValidate = new clsLUTaxYearValidate();
            try
            {
                //Validate the LUTaxYear object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objLUTaxYearValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
                {
                    //Insert
                    blnRtn = objLUTaxYear.InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted);
                }
                else
                {
                    // When validation fails, nothing is inserted and rintPKRowJustInserted is left
                    // unchanged.
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// InsertRow inserts a row in the LUTaxYear table within a transaction
        /// </summary>
        /// <param name="vdrLUTaxYear">dstLUTaxYear.tblLUTaxYearRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool InsertRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // This uses the caller's connection and transaction. This method never commits or
            // rolls back.
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            clsLUTaxYearValidate objLUTaxYearValidate = new clsLUTaxYearValidate();
            try
            {
                //Validate the LUTaxYear object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objLUTaxYearValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
                {
                    //Insert
                    blnRtn = objLUTaxYear.InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted
                                                                , ref rcnn
                                                                , ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// UpdateRow updates a row in the LUTaxYear table
        /// </summary>
        /// <param name="vdrLUTaxYear">dstLUTaxYear.tblLUTaxYearRow</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool UpdateRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The update runs only after clsLUTaxYearValidate accepts the row.
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            clsLUTaxYearValidate objLUTaxYearValidate = new clsLUTaxYearValidate();
            try
            {
                //Validate the LUTaxYear object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objLUTaxYearValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
                {
                    //Update
                    blnRtn = objLUTaxYear.UpdateRow(vdrLUTaxYear);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// UpdateRow updates a row in the LUTaxYear table within a transaction
        /// </summary>
        /// <param name="vdrLUTaxYear">dstLUTaxYear.tblLUTaxYearRow</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool UpdateRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // This is the transactional update. Completing or abandoning rtrn is left to the
            // caller.
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            clsLUTaxYearValidate objLUTaxYearValidate = new clsLUTaxYearValidate();
            try
            {
                //Validate the LUTaxYear object before attempting the save
                //Only save if there are no validation errors

                //Validate
                if (objLUTaxYearValidate.ValidateLUTaxYear(vdrLUTaxYear, ref rlsBLLMessage))
                {
                    //Update
                    blnRtn = objLUTaxYear.UpdateRow(vdrLUTaxYear
                                                    , ref rcnn
                                                    , ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// SaveRow saves a row in the LUTaxYear table
        /// </summary>
        /// <param name="vdrLUTaxYear">dstLUTaxYear.tblLUTaxYearRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <returns>Boolean</returns>
        public bool SaveRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow goes through UpdateRow or InsertRow, which run clsLUTaxYearValidate first
            // and may add entries to rlsBLLMessage.
            bool blnRtn = true;
            // A key above 0 means an existing row to update. A key of 0 or below means a new row
            // to insert, and its key is returned through rintPKRowJustInserted.
            try
            {
                //Check if row is new or existing
                //Update or Insert
                if (vdrLUTaxYear.lngPKLUTaxYear > 0)
                {
                    //Update
                    blnRtn = UpdateRow(vdrLUTaxYear, ref rlsBLLMessage);
                }
                else
                {
                    //Insert
                    blnRtn = InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }

        /// <summary>
        /// SaveRow saves a row in the LUTaxYear table within a transaction
        /// </summary>
        /// <param name="vdrLUTaxYear">dstLUTaxYear.tblLUTaxYearRow</param>
        /// <param name="rintPKRowJustInserted">ref int</param>
        /// <param name="rlsBLLMessage">ref List<clsBLLMessage></param>
        /// <param name="rcnn">ref SqlConnection</param>
        /// <param name="rtrn">ref SqlTransaction</param>
        /// <returns>Boolean</returns>
        public bool SaveRow(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage
                            , ref SqlConnection rcnn
                            , ref SqlTransaction rtrn)
        {
            // This is the transactional SaveRow. It shares the key-based insert/update rule and
            // also validates the row first, through the transactional UpdateRow or InsertRow.
            bool blnRtn = true;
            try
            {
                //Check if row is new or existing
                //Update or Insert
                if (vdrLUTaxYear.lngPKLUTaxYear > 0)
                {
                    //Update
                    blnRtn = UpdateRow(vdrLUTaxYear, ref rlsBLLMessage
                                                        , ref rcnn
                                                        , ref rtrn);
                }
                else
                {
                    //Insert
                    blnRtn = InsertRow(vdrLUTaxYear, ref rintPKRowJustInserted, ref rlsBLLMessage
                                                    , ref rcnn
                                                    , ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }
        #endregion

        /// <summary>
        /// This looks up a tax year by its name text and returns its key through rlngPKLUTaxYear.
        /// rdtLUTaxYear receives the rows found.
        /// </summary>
        public bool GetPKFromTaxYearName(ref dstLUTaxYear.tblLUTaxYearDataTable rdtLUTaxYear
                                        , string vstrTaxYear
                                        , ref int rlngPKLUTaxYear)
        {
            // If the lookup returns false, rlngPKLUTaxYear keeps the caller's value, so callers
            // must check the return value before using it.
            bool blnRtn = true;
            clsDALLUTaxYear objLUTaxYear = new clsDALLUTaxYear();
            try
            {
                //Attempt selecting the row
                blnRtn = objLUTaxYear.SelectPKFromTaxYear(ref rdtLUTaxYear, vstrTaxYear);

                //Check if a row found
                if (blnRtn == true)
                {
                    //Assign the PK to passed in variable
                    dstLUTaxYear.tblLUTaxYearRow drLUTaxYear;
                    // This relies on the data layer returning true only when at least one row was
                    // loaded. If the name matches more than one row, the first row's key is used.
                    drLUTaxYear = (dstLUTaxYear.tblLUTaxYearRow)rdtLUTaxYear.Rows[0];
                    // The key is read from the typed row, so the caller gets the same value that
                    // was stored in rdtLUTaxYear.
                    rlngPKLUTaxYear = drLUTaxYear.lngPKLUTaxYear;
                }
            }
            catch(SqlException SQLexc)
            {
                // The return value is irrelevant here because the exception is rethrown to the
                // caller.
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRtn = false;
                throw exc;
            }

            return blnRtn;
        }
    }
}
