/*
 * Business-layer entry point for the employee ASPP table. Each public method builds a new
 * clsDALEmployeeASPP, forwards its arguments, and returns that data layer's bool. Insert and
 * update first run clsEmployeeASPPValidate on the row, and they only call the data layer when
 * validation passes. SaveRow chooses update or insert from the row's primary key alone. Overloads
 * that take a SqlConnection and SqlTransaction hand them to the matching data-layer overload and
 * leave their lifetime to the caller. Every caught exception is thrown again, so callers see
 * errors as exceptions rather than as a false return.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlTypes;

namespace  BRASAVEL
{
    /// <summary>
    /// Holds no fields, and each call creates its own data-layer and validator objects, so an
    /// instance carries no state between calls and can be reused or created per call.
    /// </summary>
    public class clsEmployeeASPP
    {
        /// <summary>
        /// Reads one row by primary key. The caller's table reference is replaced by the data
        /// layer's ref value.
        /// </summary>
        public bool GetEmployeeASPPRow(int vintPK, ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            // Starts true, but on every normal return it has been overwritten by the data layer's
            // result.
            bool blnSuccess = true;
            // A fresh data-layer object per call; none is shared between methods.
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // The table goes by ref, so afterwards rdtEmployeeASPP refers to whatever table
                // SelectRow leaves in it, which may not be the instance the caller passed.
                blnSuccess = objDALEmployeeASPP.SelectRow(vintPK, ref rdtEmployeeASPP);
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                // The exception reaches the caller, so a false return never stands for a database
                // error; it only carries the data layer's own result.
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                // Non-SQL exceptions are passed on the same way rather than turned into false.
                throw err;
            }

            return blnSuccess;
        }

        public bool GetEmployeeASPPRows(ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // Same pattern as GetEmployeeASPPRow but without a key, so which rows come back is
                // decided entirely by SelectRows.
                blnSuccess = objDALEmployeeASPP.SelectRows(ref rdtEmployeeASPP);
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool DeleteEmployeeASPPRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // Deletes by primary key; DeleteRow's bool is returned unchanged, so whether a key
                // with no matching row counts as success is decided there.
                blnSuccess = objDALEmployeeASPP.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool DeleteEmployeeASPPRows()
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // Takes no key or filter, so the scope of the delete is set wholly by DeleteRows.
                blnSuccess = objDALEmployeeASPP.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool InsertRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();
            // The validator is created per call, like the data-layer object.
            clsEmployeeASPPValidate objValidate = new clsEmployeeASPPValidate();

            try
            {
                // Validation runs before any database work; the message list goes by ref so the
                // validator can add to or replace it, and the caller reads it after a false
                // return.
                if (objValidate.ValidateEmployeeASPP(vdrEmployeeASPP, ref rlsBLLMessage))
                {
                    // Reached only when validation passes; the key goes by ref so the data layer
                    // can hand back the new row's primary key.
                    blnSuccess = objDALEmployeeASPP.InsertRow(vdrEmployeeASPP, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row returns false with no database call, and
                    // rintPKRowJustInserted keeps whatever value the caller passed in.
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool InsertRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref  System.Data.SqlClient.SqlConnection rcnn, ref  System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();
            clsEmployeeASPPValidate objValidate = new clsEmployeeASPPValidate();

            try
            {
                if (objValidate.ValidateEmployeeASPP(vdrEmployeeASPP, ref rlsBLLMessage))
                {
                    // Same flow as the plain overload, but the caller's connection and transaction
                    // pass through by ref; nothing here opens, commits, rolls back or closes them.
                    blnSuccess = objDALEmployeeASPP.InsertRow(vdrEmployeeASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool UpdateRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();
            clsEmployeeASPPValidate objValidate = new clsEmployeeASPPValidate();

            try
            {
                if (objValidate.ValidateEmployeeASPP(vdrEmployeeASPP, ref rlsBLLMessage))
                {
                    // The row itself identifies what to update; there is no separate key
                    // parameter.
                    blnSuccess = objDALEmployeeASPP.UpdateRow(vdrEmployeeASPP);
                }
                else
                {
                    // False here means validation rejected the row, not that the update ran and
                    // failed.
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool UpdateRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref List<clsBLLMessage> rlsBLLMessage, ref  System.Data.SqlClient.SqlConnection rcnn, ref  System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();
            clsEmployeeASPPValidate objValidate = new clsEmployeeASPPValidate();

            try
            {
                if (objValidate.ValidateEmployeeASPP(vdrEmployeeASPP, ref rlsBLLMessage))
                {
                    // Transaction overload of the update; the connection and transaction stay
                    // owned by the caller.
                    blnSuccess = objDALEmployeeASPP.UpdateRow(vdrEmployeeASPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool SaveRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();
            try
            {
                // A key above zero means an existing row: lngPKEmployeeASPP 15 goes to UpdateRow,
                // while 0 or -1 goes to InsertRow. No validator runs on either path, unlike
                // InsertRow and UpdateRow above.
                if (vdrEmployeeASPP.lngPKEmployeeASPP > 0)
                {
                    blnSuccess = objDALEmployeeASPP.UpdateRow(vdrEmployeeASPP);
                }
                else
                {
                    // Only this path can set rintPKRowJustInserted; after an update it keeps the
                    // caller's value, so it is not the saved row's key in that case.
                    blnSuccess = objDALEmployeeASPP.InsertRow(vdrEmployeeASPP, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool SaveRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref  System.Data.SqlClient.SqlConnection rcnn, ref  System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();
            try
            {
                // Same key rule as the plain SaveRow, with the caller's connection and transaction
                // given to whichever data-layer call is chosen.
                if (vdrEmployeeASPP.lngPKEmployeeASPP > 0)
                {
                    blnSuccess = objDALEmployeeASPP.UpdateRow(vdrEmployeeASPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALEmployeeASPP.InsertRow(vdrEmployeeASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }                
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // Filters by the employee foreign key instead of the primary key; how an unmatched
                // key is reported is left to SelectByFKEmployee.
                blnSuccess = objDALEmployeeASPP.SelectByFKEmployee(vintFK, ref rdtEmployeeASPP);
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }

        public bool GetRowsByFKRTILog(int vintFK, ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnSuccess = true;	
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();
			
            try
            {
                // Same as GetRowsByFKEmployee but keyed on the RTILog foreign key.
                blnSuccess = objDALEmployeeASPP.SelectByFKRTILog(vintFK, ref rdtEmployeeASPP);
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
			
            return blnSuccess;
        }
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // Removes rows by the employee foreign key rather than a single primary key, so
                // one call can affect several rows.
                blnSuccess = objDALEmployeeASPP.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool blnSuccess = true;
            clsDALEmployeeASPP objDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // Same as DeleteRowsByFKEmployee but keyed on the RTILog foreign key.
                blnSuccess = objDALEmployeeASPP.DeleteByFKRTILog(vintFK);
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }

            return blnSuccess;
        }
    }
}
