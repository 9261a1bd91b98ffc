/*
 * Business-layer access to the EmployeeSAP table: every public method creates a new
 * DORVAVO.clsDALEmployeeSAP, forwards its arguments, and returns that data-layer call's boolean.
 * Reads fill a caller-supplied typed DataTable passed by reference, and deletes work by primary
 * key, by employee foreign key, or with no filter at all. InsertRow and UpdateRow first call
 * clsEmployeeSAPValidate.ValidateEmployeeSAP with the caller's message list and reach the data
 * layer only when it returns true. SaveRow instead picks insert or update from the row's key.
 * Exceptions from either layer propagate to the caller instead of becoming a false result.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// The class keeps no fields, so instances hold no state between calls, and its methods may be
    /// called in any order or on a freshly created instance each time.
    /// </summary>
    public class clsEmployeeSAP
    {
        // get row by PK or all rows
        public bool GetEmployeeSAPRow(int vintPK, 
                ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
        {
            // True is only a starting value; on a normal exit the value returned is whatever
            // SelectRow reports.
            bool getEmployeeSAP = true;

            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            // A SqlException or any other exception from SelectRow is rethrown by the catch
            // blocks, so callers get either the data layer's boolean or an exception.
            try

            { getEmployeeSAP = objDALEmployeeSAP.SelectRow(vintPK, ref rdtEmployeeSAP); }
            catch (SqlException sqlEx)
            {
                getEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            { 
                getEmployeeSAP = false;
                throw ex; 
            }

            return getEmployeeSAP;
        } // end GetEmployeeSAPRow
        
        /// <summary>
        /// Loads rows through SelectRows into the caller's rdtEmployeeSAP; unlike GetEmployeeSAPRow
        /// it takes no key.
        /// </summary>
        public bool GetEmployeeSAPRows(
                ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
        {
            bool getEmployeeSAPRows = true;

            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            try
            {
                getEmployeeSAPRows = objDALEmployeeSAP.SelectRows(ref rdtEmployeeSAP);
            }
            catch (SqlException sqlEx)
            {
                getEmployeeSAPRows = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                getEmployeeSAPRows = false;
                throw ex;
            }

            return getEmployeeSAPRows;
        } // end GetEmployeeSAPRows


        // delete row by PK or all rows
        public bool DeleteEmployeeSAPRow(int vintPK)
        {
            // Deletes go straight to the data layer: no validator runs and no message list is
            // taken, so the only feedback is DeleteRow's boolean or an exception.
            bool deleteEmployeeSAP = true;

            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            try

            { deleteEmployeeSAP = objDALEmployeeSAP.DeleteRow(vintPK); }
            catch (SqlException sqlEx)
            {
                deleteEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            { 
                deleteEmployeeSAP = false;
                throw ex; 
            }

            return deleteEmployeeSAP;
        } // end DeleteEmployeeSAPRow

        /// <summary>
        /// Calls DeleteRows with no key or filter and no check before it, so a single call runs the
        /// data layer's unfiltered delete.
        /// </summary>
        public bool DeleteEmployeeSAPRows()
        {
            bool deleteEmployeeSAP = true;

            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            try { deleteEmployeeSAP = objDALEmployeeSAP.DeleteRows(); }
            catch (SqlException sqlEx)
            {
                deleteEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            { 
                deleteEmployeeSAP = false;
                throw ex; 
            }

            return deleteEmployeeSAP;
        } // end DeleteEmployeeSAPRows

        // insert row with Validation & Data Rules
        public bool InsertRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP,
                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Worked case: if ValidateEmployeeSAP returns false, the data layer's InsertRow is
            // never called, rintPKRowJustInserted keeps the value the caller passed in, and this
            // method returns false.
            bool insertEmployeeSAP = true;
            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            var objValidEmployeeSAP = new clsEmployeeSAPValidate();
            try
            {
                // Run Validate/Data Rules Here:
                if (objValidEmployeeSAP.ValidateEmployeeSAP(vdrEmployeeSAP, ref  rlsBLLMessage))
                {
                    // Reached only after validation passes; rintPKRowJustInserted goes by
                    // reference so the data layer can write the new key back to the caller.
                    insertEmployeeSAP = objDALEmployeeSAP.InsertRow(
                        vdrEmployeeSAP, ref rintPKRowJustInserted);
                }
                else 
                { insertEmployeeSAP = false; }
            }
            catch (SqlException sqlEx)
            {
                insertEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                insertEmployeeSAP = false;
                throw ex;
            }

            return insertEmployeeSAP;
        } // end InsertEmployeeSAP

        /// <summary>
        /// Same validate-then-insert flow as the overload above, but the caller's SqlConnection and
        /// SqlTransaction go by reference to the data layer's InsertRow. When validation fails
        /// nothing is sent over that connection, and this method neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP,
                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Overloaded for use with transactioning
            bool insertEmployeeSAP = true;
            var objDALEmployeeSAP =
                        new DORVAVO.clsDALEmployeeSAP();
            var objValidEmployeeSAP = new clsEmployeeSAPValidate();
            try
            {
                // Run Validate/Data Rules Here:
                if (objValidEmployeeSAP.ValidateEmployeeSAP(vdrEmployeeSAP, ref  rlsBLLMessage))
                {
                    insertEmployeeSAP = objDALEmployeeSAP.InsertRow(
                                vdrEmployeeSAP, ref rintPKRowJustInserted,
                                ref rcnn, ref rtrn);
                }
                else { insertEmployeeSAP = false; }
            }
            catch (SqlException sqlEx)
            {
                insertEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                insertEmployeeSAP = false;
                throw ex;
            }

            return insertEmployeeSAP;
        } // end InsertEmployeeSAP Overload for use with transactioning

        // update row with Validation & Data Rules
        public bool UpdateRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation gates the update just as it gates inserts: a false from
            // ValidateEmployeeSAP returns false and skips the data layer.
            bool updateEmployeeSAP = true;
            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            var objValidEmployeeSAP = new clsEmployeeSAPValidate();
            try
            {
                if (objValidEmployeeSAP.ValidateEmployeeSAP(vdrEmployeeSAP, ref  rlsBLLMessage))
                {
                    // Only the row is passed; the data layer's UpdateRow gets no separate key
                    // argument.
                    updateEmployeeSAP = objDALEmployeeSAP.UpdateRow(vdrEmployeeSAP);
                }
                else
                { updateEmployeeSAP = false; }
            }
            catch (SqlException sqlEx)
            {
                updateEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                updateEmployeeSAP = false;
                throw ex;
            }

            return updateEmployeeSAP;
        } // end bool UpdateRow

        /// <summary>
        /// Transaction-aware form of UpdateRow: validation runs first, then the caller's connection
        /// and transaction are handed by reference to the data layer. This method itself opens,
        /// commits and rolls back nothing.
        /// </summary>
        public bool UpdateRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, 
                ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // overloaded for transactioning
            bool updateEmployeeSAP = true;
            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            var objValidEmployeeSAP = new clsEmployeeSAPValidate();
            try
            {
                if (objValidEmployeeSAP.ValidateEmployeeSAP(vdrEmployeeSAP, ref  rlsBLLMessage))
                {
                    updateEmployeeSAP = objDALEmployeeSAP.UpdateRow(
                            vdrEmployeeSAP, ref rcnn, ref rtrn);
                }
                else
                { updateEmployeeSAP = false; }
            }
            catch (SqlException sqlEx)
            {
                updateEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                updateEmployeeSAP = false;
                throw ex;
            }

            return updateEmployeeSAP;
        } // end bool UpdateRow -- overloaded for transactioning


        /// <summary>
        /// Writes the row as an update or an insert chosen by its key, calling the data layer
        /// directly with no validator step before it.
        /// </summary>
        public bool SaveRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP,
        ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool saveEmployeeSAP = true;
            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            try
            {
                // Worked case: a lngPKEmployeeSAP of 57 goes to UpdateRow and leaves
                // rintPKRowJustInserted untouched, while 0 or any negative value goes to
                // InsertRow, which receives rintPKRowJustInserted by reference.
                if (vdrEmployeeSAP.lngPKEmployeeSAP > 0)
                { saveEmployeeSAP = objDALEmployeeSAP.UpdateRow(vdrEmployeeSAP); }
                else
                {
                    saveEmployeeSAP = objDALEmployeeSAP.InsertRow(
                            vdrEmployeeSAP, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlEx)
            {
                saveEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                saveEmployeeSAP = false;
                throw ex;
            }

            return saveEmployeeSAP;
        } // end SaveEmployeeSAP

        /// <summary>
        /// Same key-based choice as the SaveRow above, with the caller's connection and transaction
        /// passed by reference to whichever data-layer method the branch picks.
        /// </summary>
        public bool SaveRow(dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP,
                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool saveEmployeeSAP = true;
            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            try
            {
                if (vdrEmployeeSAP.lngPKEmployeeSAP > 0)
                {
                    saveEmployeeSAP = objDALEmployeeSAP.UpdateRow(
                            vdrEmployeeSAP, ref rcnn, ref rtrn);
                }
                else
                {
                    saveEmployeeSAP = objDALEmployeeSAP.InsertRow(
                            vdrEmployeeSAP, ref rintPKRowJustInserted,
                            ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlEx)
            {
                saveEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                saveEmployeeSAP = false;
                throw ex;
            }

            return saveEmployeeSAP;
        } // end SaveEmployeeSAP


      
        /// <summary>
        /// Fills rdtEmployeeSAP through SelectByFKEmployee, filtering on the employee foreign key
        /// vintFK instead of this table's own key.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, 
                ref dstEmployeeSAP.tblEmployeeSAPDataTable rdtEmployeeSAP)
        {
            bool getEmployeeSAP = true;

            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            try

            { getEmployeeSAP = objDALEmployeeSAP.SelectByFKEmployee(vintFK, ref rdtEmployeeSAP); }
            catch (SqlException sqlEx)
            {
                getEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            { 
                getEmployeeSAP = false;
                throw ex; 
            }

            return getEmployeeSAP;
        } // end GetRowsByFKEmployee

        /// <summary>
        /// Deletes by employee foreign key through DeleteByFKEmployee, so the target is every row
        /// the data layer matches to vintFK, not a single primary key.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool deleteEmployeeSAP = true;

            var objDALEmployeeSAP = new DORVAVO.clsDALEmployeeSAP();
            try

            { deleteEmployeeSAP = objDALEmployeeSAP.DeleteByFKEmployee(vintFK); }
            catch (SqlException sqlEx)
            {
                deleteEmployeeSAP = false;
                throw sqlEx;
            }
            catch (Exception ex)
            { 
                deleteEmployeeSAP = false;
                throw ex; 
            }

            return deleteEmployeeSAP;
        } // end DeleteRowsByFKEmployee

    }  // end class
} // end namespace
