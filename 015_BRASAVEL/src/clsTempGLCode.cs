/*
 * Wraps clsDALTempGLCode for temporary GL code rows: selects by key, by division, department or
 * location, or with no filter; matching deletes; and validated inserts and updates. Insert and
 * update first run clsTempGLCodeValidate.ValidateTempGLCode, which adds its findings to
 * rlsBLLMessage, and call the data layer only when it passes, otherwise returning false. SaveRow
 * routes to update when lngPKTempGLCode is above 0 and to insert otherwise. Each write has an
 * overload that passes the caller's SqlConnection and SqlTransaction by ref to the data layer,
 * letting several writes share one connection and transaction. The class has no fields; methods
 * build fresh data-layer and validator objects per call.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsTempGLCode
    {

        //========================
        // SELECT
        //========================
        public Boolean GetTempGLCodeRow(
            Int32 vintPK,
            ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode
        )
        {
            // The table passed by ref is filled in place by SelectRow for vintPK, and that call's
            // Boolean is returned; exceptions from the data layer reach the caller.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode = 
                new clsDALTempGLCode();

            try
            {
                blnRtn = 
                    clsDALTempGLCode.SelectRow(
                        vintPK, 
                        ref rdtTempGLCode
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        public Boolean GetTempGLCodeRows(
            ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode
        )
        {
            // SelectRows takes no key or filter and loads into the caller's table; its Boolean is
            // the result.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode =
                new clsDALTempGLCode();

            try
            {
                blnRtn = 
                    clsDALTempGLCode.SelectRows(
                        ref rdtTempGLCode
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        //========================
        // DELETE
        //========================
        public Boolean DeleteTempGLCodeRow(
            Int32 vintPK)
        {
            // Deletes by primary key with no validation step before it; the result is DeleteRow's
            // Boolean.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode = 
                new clsDALTempGLCode();

            try
            {
                blnRtn =
                    clsDALTempGLCode.DeleteRow(
                        vintPK
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        public Boolean DeleteTempGLCodeRows()
        {
            // DeleteRows is called with no key or filter, so the rows it removes are chosen
            // entirely by the data layer; no validation runs first.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode =
                new clsDALTempGLCode();

            try
            {
                blnRtn =
                    clsDALTempGLCode.DeleteRows();
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        //========================
        // INSERT
        //========================
        public Boolean InsertRow(
            dstTempGLCode.tblTempGLCodeRow vdrTempGLCode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            // rintPKRowJustInserted is set only by the data layer's InsertRow, so when validation
            // fails it keeps whatever value the caller passed in.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode = 
                new clsDALTempGLCode();

            clsTempGLCodeValidate clsTempGLCodeValidate =
                new clsTempGLCodeValidate();

            try
            {
                // The validator appends its findings to rlsBLLMessage, so a caller getting false
                // reads the reasons from that list rather than from an exception.
                if (
                    clsTempGLCodeValidate.ValidateTempGLCode(
                        (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                        ref rlsBLLMessage
                    )
                )
                {
                    blnRtn =
                        clsDALTempGLCode.InsertRow(
                            (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                            ref rintPKRowJustInserted
                        );
                }
                else
                {
                    // This false means validation failed and nothing was sent to the data layer,
                    // unlike a false returned by the data layer after a write attempt.
                    blnRtn = false;
                }
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        public Boolean InsertRow(
            dstTempGLCode.tblTempGLCodeRow vdrTempGLCode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn
        )
        {
            // Same validation gate as the other InsertRow; on success rcnn and rtrn go to the data
            // layer so the insert joins the caller's connection and transaction, and a validation
            // failure returns false without using either.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode = 
                new clsDALTempGLCode();

            clsTempGLCodeValidate clsTempGLCodeValidate =
                new clsTempGLCodeValidate();

            try
            {
                if (
                    clsTempGLCodeValidate.ValidateTempGLCode(
                        (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                        ref rlsBLLMessage
                    )
                )
                {
                    blnRtn =
                        clsDALTempGLCode.InsertRow(
                            (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                            ref rintPKRowJustInserted,
                            ref rcnn,
                            ref rtrn
                        );
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }


        //========================
        // UPDATE
        //========================
        public Boolean UpdateRow(
            dstTempGLCode.tblTempGLCodeRow vdrTempGLCode,
            ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            // Validation gates the write as in InsertRow; no key is returned here because the row
            // already carries its lngPKTempGLCode, which SaveRow uses to route to update.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode = 
                new clsDALTempGLCode();

            clsTempGLCodeValidate clsTempGLCodeValidate =
                new clsTempGLCodeValidate();

            try
            {
                if (
                    clsTempGLCodeValidate.ValidateTempGLCode(
                        (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                        ref rlsBLLMessage
                    )
                )
                {
                    blnRtn =
                        clsDALTempGLCode.UpdateRow(
                            (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode
                        );
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        public Boolean UpdateRow(
            dstTempGLCode.tblTempGLCodeRow vdrTempGLCode,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn
        )
        {
            // Transactional form of UpdateRow: the same validation and false result on failure,
            // with rcnn and rtrn passed by ref so the update runs on the caller's connection and
            // transaction.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode = 
                new clsDALTempGLCode();

            clsTempGLCodeValidate clsTempGLCodeValidate =
                new clsTempGLCodeValidate();

            try
            {
                if (
                    clsTempGLCodeValidate.ValidateTempGLCode(
                        (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                        ref rlsBLLMessage
                    )
                )
                {
                    blnRtn =
                        clsDALTempGLCode.UpdateRow(
                            (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                            ref rcnn,
                            ref rtrn
                        );
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        /// <summary>
        /// Chooses insert or update from the row's key. ValidateTempGLCode runs through UpdateRow or
        /// InsertRow, so validation issues are added to rlsBLLMessage.
        /// </summary>
        public Boolean SaveRow(
            dstTempGLCode.tblTempGLCodeRow vdrTempGLCode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            // Both branches below assign blnRtn, so the initial true is never the value returned.
            Boolean blnRtn = true;

            try
            {
                // Example: a new row with lngPKTempGLCode 0 goes to InsertRow and gets its key in
                // rintPKRowJustInserted; a row with key 42 goes to UpdateRow and leaves
                // rintPKRowJustInserted unchanged. A negative key also counts as new.
                if (
                    (
                        (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode
                    ).lngPKTempGLCode > 0
                )
                {
                    blnRtn =
                        UpdateRow(
                            (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                            ref rlsBLLMessage
                        );
                }
                else
                {
                    blnRtn =
                        InsertRow(
                            (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                            ref rintPKRowJustInserted,
                            ref rlsBLLMessage
                        );
                }
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        /// <summary>
        /// Transactional form of SaveRow: the same key test decides insert or update, and rcnn and
        /// rtrn are forwarded to whichever overload is chosen, so the save runs inside the caller's
        /// transaction and validation messages still land in rlsBLLMessage.
        /// </summary>
        public Boolean SaveRow(
            dstTempGLCode.tblTempGLCodeRow vdrTempGLCode,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn
        )
        {
            Boolean blnRtn = true;

            try
            {
                if (
                    (
                        (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode
                    ).lngPKTempGLCode > 0
                )
                {
                    blnRtn =
                        UpdateRow(
                            (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                            ref rlsBLLMessage,
                            ref rcnn,
                            ref rtrn
                        );
                }
                else
                {
                    blnRtn =
                        InsertRow(
                            (dstTempGLCode.tblTempGLCodeRow)vdrTempGLCode,
                            ref rintPKRowJustInserted,
                            ref rlsBLLMessage,
                            ref rcnn,
                            ref rtrn
                        );
                }
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        //========================
        // SELECT
        //========================
        public Boolean GetRowsByFKDivision(
            Int32 vintFK,
            ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode
        )
        {
            // Fills the caller's table with the rows SelectByFKDivision matches to division key
            // vintFK and returns its Boolean.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode =
                new clsDALTempGLCode();

            try
            {
                blnRtn =
                    clsDALTempGLCode.SelectByFKDivision(
                        vintFK,
                        ref rdtTempGLCode
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        public Boolean GetRowsByFKDepartment(
            Int32 vintFK,
            ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode
        )
        {
            // Same pattern as GetRowsByFKDivision, filtering by department key vintFK through
            // SelectByFKDepartment.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode =
                new clsDALTempGLCode();

            try
            {
                blnRtn =
                    clsDALTempGLCode.SelectByFKDepartment(
                        vintFK,
                        ref rdtTempGLCode
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        public Boolean GetRowsByFKLocation(
            Int32 vintFK,
            ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode
        )
        {
            // Same pattern again, filtering by location key vintFK through SelectByFKLocation.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode =
                new clsDALTempGLCode();

            try
            {
                blnRtn =
                    clsDALTempGLCode.SelectByFKLocation(
                        vintFK,
                        ref rdtTempGLCode
                    );
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        //========================
        // DELETE
        //========================
        public Boolean DeleteRowsByFKDivision(Int32 vintFK)
        {
            // Removes every row the data layer matches to division key vintFK in one call, with no
            // validation; the result is DeleteByFKDivision's Boolean.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode =
                new clsDALTempGLCode();

            try
            {
                blnRtn =
                    clsDALTempGLCode.DeleteByFKDivision(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        public Boolean DeleteRowsByFKDepartment(Int32 vintFK)
        {
            // Bulk delete by department key vintFK, built like DeleteRowsByFKDivision and
            // returning DeleteByFKDepartment's Boolean.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode =
                new clsDALTempGLCode();

            try
            {
                blnRtn =
                    clsDALTempGLCode.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

        public Boolean DeleteRowsByFKLocation(Int32 vintFK)
        {
            // Bulk delete by location key vintFK, built like the division and department deletes
            // and returning DeleteByFKLocation's Boolean.
            Boolean blnRtn = true;

            clsDALTempGLCode clsDALTempGLCode =
                new clsDALTempGLCode();

            try
            {
                blnRtn =
                    clsDALTempGLCode.DeleteByFKLocation(vintFK);
            }
            catch (SqlException sex)
            {
                blnRtn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            finally
            {
            }

            return blnRtn;
        }

    }
}
