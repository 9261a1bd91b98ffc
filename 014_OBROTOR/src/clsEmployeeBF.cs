/*
 * Business-layer entry point for the employee BF table. Each public method builds a new
 * clsDALEmployeeBF, forwards its arguments and returns that bool, rethrowing any exception it
 * catches. Insert and update validate the row with clsEmployeeBFValidate before touching the
 * database, while SaveRow picks update or insert from the primary key alone. Tables and new keys
 * come back from the data layer through out parameters, so the data layer must assign them and
 * never reads what the caller held. Connection and transaction overloads pass the caller's objects
 * through without opening, committing or closing them.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Datasets.InterchangeDatasets;
using System.Data.SqlTypes;
using QUAVOLIX.Datasets.Types;
using QUAVOLIX.Datasets.Exports;

namespace  OBROTOR
{
    /// <summary>
    /// Has no fields; every method creates its own data-layer and validator objects, so calls share
    /// no state.
    /// </summary>
    public class clsEmployeeBF
    {
        public bool GetEmployeeBFRow(int vintPK, ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();

            try
            {
                // With out, SelectRow cannot read the caller's table and must assign rdtEmployeeBF
                // before returning normally, so the reference the caller passed in is always
                // discarded.
                blnSuccess = objDALEmployeeBF.SelectRow(vintPK, out rdtEmployeeBF);
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;
                // The exception is thrown on to the caller, so false is only ever the data layer's
                // own result.
                throw errSQL;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                // Other exceptions also propagate instead of becoming a false return.
                throw err;
            }

            return blnSuccess;
        }

        public bool GetEmployeeBFRows(ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();

            try
            {
                // The out parameter means the caller gets a table assigned by SelectRows, never
                // the one it passed; which rows it holds is decided there.
                blnSuccess = objDALEmployeeBF.SelectRows(out rdtEmployeeBF);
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

        public bool DeleteEmployeeBFRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();

            try
            {
                // Deletes by primary key; what a key with no matching row returns is decided by
                // DeleteRow.
                blnSuccess = objDALEmployeeBF.DeleteRow(vintPK);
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

        public bool DeleteEmployeeBFRows()
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();

            try
            {
                // Takes no key or filter, so DeleteRows alone sets how much is removed.
                blnSuccess = objDALEmployeeBF.DeleteRows();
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

        public bool InsertRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();

            try
            {
                // Validation gates the insert; the message list is passed by ref for the validator
                // to fill, and the caller reads it when false comes back.
                if (objValidate.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    // Because the key is an out argument, it is assigned whenever InsertRow
                    // returns normally, even with false; its value in that case comes from the
                    // data layer.
                    blnSuccess = objDALEmployeeBF.InsertRow(vdrEmployeeBF, out rintPKRowJustInserted);
                }
                else
                {
                    // Rejected by validation: no database call, and rintPKRowJustInserted keeps
                    // the caller's value.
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

        public bool InsertRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref  System.Data.SqlClient.SqlConnection rcnn, ref  System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();

            try
            {
                if (objValidate.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    // Same as the plain insert, with the caller's connection and transaction
                    // passed by ref; their commit, rollback and closing stay with the caller.
                    blnSuccess = objDALEmployeeBF.InsertRow(vdrEmployeeBF, out rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        public bool UpdateRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();

            try
            {
                if (objValidate.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    // The row carries its own key, so no separate key is passed to UpdateRow.
                    blnSuccess = objDALEmployeeBF.UpdateRow(vdrEmployeeBF);
                }
                else
                {
                    // False here means the row failed validation and was never sent to the
                    // database.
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

        public bool UpdateRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref List<clsBLLMessage> rlsBLLMessage, ref  System.Data.SqlClient.SqlConnection rcnn, ref  System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate objValidate = new clsEmployeeBFValidate();

            try
            {
                if (objValidate.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    // Transaction overload of the update; this method does not end or close the
                    // transaction.
                    blnSuccess = objDALEmployeeBF.UpdateRow(vdrEmployeeBF, ref rcnn, ref rtrn);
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

        public bool SaveRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            try
            {
                // A positive key means an existing row: lngPKEmployeeBF 8 goes to UpdateRow, while
                // 0 goes to InsertRow. Neither path runs the validator.
                if (vdrEmployeeBF.lngPKEmployeeBF > 0)
                {
                    blnSuccess = objDALEmployeeBF.UpdateRow(vdrEmployeeBF);
                }
                else
                {
                    // Only the insert path assigns rintPKRowJustInserted; after an update it still
                    // holds the caller's value.
                    blnSuccess = objDALEmployeeBF.InsertRow(vdrEmployeeBF, out rintPKRowJustInserted);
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

        public bool SaveRow(dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref  System.Data.SqlClient.SqlConnection rcnn, ref  System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();
            try
            {
                // Same key rule as the plain SaveRow, passing the caller's connection and
                // transaction to whichever data-layer call is chosen.
                if (vdrEmployeeBF.lngPKEmployeeBF > 0)
                {
                    blnSuccess = objDALEmployeeBF.UpdateRow(vdrEmployeeBF, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALEmployeeBF.InsertRow(vdrEmployeeBF, out rintPKRowJustInserted, ref rcnn, ref rtrn);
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

        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
        {
            bool blnSuccess = true;
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();

            try
            {
                // The table is an out argument, so the caller receives the one SelectByFKEmployee
                // assigns for that employee key.
                blnSuccess = objDALEmployeeBF.SelectByFKEmployee(vintFK, out rdtEmployeeBF);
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
            clsDALEmployeeBF objDALEmployeeBF = new clsDALEmployeeBF();

            try
            {
                // Deletes by the employee foreign key, so one call can remove several rows.
                blnSuccess = objDALEmployeeBF.DeleteByFKEmployee(vintFK);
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
