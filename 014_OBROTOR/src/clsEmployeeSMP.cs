using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;


namespace OBROTOR
{
    /// <summary>
    /// This is the business layer for EmployeeSMP. It calls the 
    /// data access layer and executes insert, select, update, delete
    /// requests by the user interface.
    /// </summary>
    public class clsEmployeeSMP
    {
        /// <summary>
        /// This function gets EmployeeSMP data
        /// </summary> 
        /// <param name="vintPK">EmployeeSMP Primary Key to restrict rows to select</param>
        /// <param name="rdtEmployeeSMP">Strongly typed collection of Form 'typed' EmployeeSMP rows returned from data source</param>
        /// <returns>true on success, false on failure</returns>
        public bool GetEmployeeSMPRow(Int32 vintPK, ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            // The flag only carries the data layer's result. The catch blocks rethrow, so callers
            // never see a false return caused by an exception.
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            try
            {
                blnSuccessValue = objDALEmployeeSMP.SelectRow(vintPK, ref rdtEmployeeSMP);
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                // "throw SQLexc" resets the stack trace to this point.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// This function gets all EmployeeSMP rows
        /// </summary> 
        /// <param name="rdtEmployeeSMP">Strongly typed collection of Form 'typed' EmployeeSMP rows returned from data source</param>
        /// <returns>true on success, false on failure</returns>
        public bool GetEmployeeSMPRows(ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            try
            {
                blnSuccessValue = objDALEmployeeSMP.SelectRows(ref rdtEmployeeSMP);
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// Delete selected EmployeeSMP rows in data source
        /// </summary>
        /// <param name="vintPK">EmployeeSMP Primary Key to restrict rows to delete in data source</param>
        /// <returns>true on success, false on failure</returns>  
        public bool DeleteEmployeeSMPRow(Int32 vintPK)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            try
            {
                // The key goes to the data layer unchecked.
                blnSuccessValue = objDALEmployeeSMP.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// Delete EmployeeSMP rows in data source
        /// </summary>
        /// <returns>true on success, false on failure</returns>  
        public bool DeleteEmployeeSMPRows()
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            try
            {
                // This is an unrestricted delete of EmployeeSMP rows through the data layer.
                blnSuccessValue = objDALEmployeeSMP.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// Insert a EmployeeSMP row into data source
        /// </summary> 
        /// <param name="vdrEmployeeSMP">Datarow of typed EmployeeSMP</param>
        /// <returns>true on success, false on failure</returns>
        public bool InsertRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            clsEmployeeSMPValidate objclsEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                // Validation comes first. When it fails, nothing is inserted, the method returns
                // false, the messages are in rlsBLLMessage, and rintPKRowJustInserted is
                // unchanged.
                if (objclsEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnSuccessValue = objDALEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccessValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// This function is overloaded.
        /// This is the overloaded InsertRow() with a commandtransaction passed in.
        /// Insert a EmployeeSMP row into data source
        /// </summary> 
        /// <param name="vdrEmployeeSMP">Datarow of typed EmployeeSMP</param>
        /// <returns>true on success, false on failure</returns>
        public bool InsertRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            clsEmployeeSMPValidate objclsEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                // This runs inside the caller's transaction. A validation failure leaves that
                // transaction untouched, and the caller decides whether to commit or roll back.
                if (objclsEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnSuccessValue = objDALEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// Update data source with a EmployeeSMP row 
        /// </summary> 
        /// <param name="vdrEmployeeSMP">EmployeeSMP row</param>
        /// <returns>true on success, false on failure</returns>  
        public bool UpdateRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            clsEmployeeSMPValidate objclsEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                // Updates are validated exactly as inserts are.
                if (objclsEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnSuccessValue = objDALEmployeeSMP.UpdateRow(vdrEmployeeSMP);
                }
                else
                {
                    blnSuccessValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// This function is overloaded.
        /// This is the overloaded UpdateRow() with a command transaction passed in.
        /// Update data source with a EmployeeSMP row
        /// </summary> 
        /// <param name="vdrEmployeeSMP">EmployeeSMP row</param>
        /// <returns>true on success, false on failure</returns>  
        public bool UpdateRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();
            clsEmployeeSMPValidate objclsEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objclsEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnSuccessValue = objDALEmployeeSMP.UpdateRow(vdrEmployeeSMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// This function saves a row in the database. It does an update if the
        /// primary key is greater than zero, otherwise an insert
        /// </summary> 
        /// <param name="vdrEmployeeSMP">Typed EmployeeSMP Data Row to save</param>
        /// <param name="rintPKRowJustInserted">passes out the Primary Key of the 
        /// row inserted</param>
        /// <returns>true on success, false on failure</returns> 
        public bool SaveRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                // SaveRow does not call ValidateEmployeeSMP, so no messages are produced here. For
                // example, a key of 5 updates and a key of 0 inserts.
                if (vdrEmployeeSMP.lngPKEmployeeSMP > 0)
                {
                    blnSuccessValue = objDALEmployeeSMP.UpdateRow(vdrEmployeeSMP);
                }
                else
                {
                    // Only this path sets rintPKRowJustInserted.
                    blnSuccessValue = objDALEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// This function is overloaded.
        /// This is the overloaded SaveRow() with a command transaction passed in.
        /// This function saves a row in the database. It does an update if the
        /// primary key is greater than zero, otherwise an insert
        /// </summary> 
        /// <param name="vdrEmployeeSMP">Typed EmployeeSMP Data Row to save</param>
        /// <param name="rintPKRowJustInserted">passes out the Primary Key of the 
        /// row inserted</param>
        /// <returns>true on success, false on failure</returns> 
        public bool SaveRow(dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                // The transactional save has the same key rule and likewise skips validation.
                if (vdrEmployeeSMP.lngPKEmployeeSMP > 0)
                {
                    blnSuccessValue = objDALEmployeeSMP.UpdateRow(vdrEmployeeSMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessValue = objDALEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// This function gets the rows by the foreign keys
        /// </summary>
        /// <param name="vintFK">Foreign Key</param>
        /// <param name="rdtEmployeeSMP">Returned strongly typed data table</param>
        /// <returns>true on success, false on failure</returns>
        public bool GetRowsByFKEmployee(Int32 vintFK, ref dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                // Every maternity pay row for the given employee key is written into the caller's
                // table.
                blnSuccessValue = objDALEmployeeSMP.SelectByFKEmployee(vintFK, ref rdtEmployeeSMP);
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }

        /// <summary>
        /// This function deletes rows by the foreign keys
        /// </summary>
        /// <param name="vintFK">Foreign Key</param>
        /// <returns>true on success, false on failure</returns>
        public bool DeleteRowsByFKEmployee(Int32 vintFK)
        {
            bool blnSuccessValue = true;
            clsDALEmployeeSMP objDALEmployeeSMP = new clsDALEmployeeSMP();

            try
            {
                // This removes every maternity pay row belonging to the employee, not just one.
                blnSuccessValue = objDALEmployeeSMP.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnSuccessValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccessValue = false;
                throw exc;
            }
            return blnSuccessValue;
        }
    }
}
