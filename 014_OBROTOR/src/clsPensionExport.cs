/*
 * Business-layer wrapper for pension export rows. Each method creates a new clsDALPensionExport,
 * passes its arguments to the matching data-layer call and returns that call's bool, rethrowing
 * database and other errors to the caller. Inserts, updates and both SaveRow overloads run
 * clsPensionExportValidate first. As written, that validator returns true for every row and adds
 * no messages, so these writes always reach the data layer. Overloads that take a SqlConnection
 * and SqlTransaction pass the caller's on, so several writes can share them. Lookups by
 * beneficiary key and by definition name, plus a delete by beneficiary key, cover access through
 * related tables.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstPensionExportTableAdapters;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using System.Windows.Forms;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Portal;

namespace OBROTOR
{
    /// <summary>
    /// Has no fields; each call builds its own data-layer and validator objects, so instances share
    /// no state and can be created per use.
    /// </summary>
    public class clsPensionExport
    {
        #region SelectRow/SelectRows
        //The basic selects using various where clauses
            public bool GetPensionExportRow(int vintPK,
                                         ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            // The data layer's result replaces this. The catch blocks set false but rethrow, so
            // failures reach the caller as exceptions, not as a false return.
            Boolean blnRtn = true;
        
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            try
            {
                // The table goes by ref, so the data layer can fill or replace the caller's table
                // for key vintPK.
                blnRtn = clsDALPensionExport.SelectRow(vintPK,
                                                    ref rdtPensionExport);
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                // Rethrown so the caller sees the SQL error itself.
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }

        /// <summary>
        /// Unfiltered select; which rows come back is decided only by the data layer's SelectRows.
        /// </summary>
        public bool GetPensionExportRows(ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            Boolean blnRtn = true;
        
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            try
            {
                blnRtn = clsDALPensionExport.SelectRows(ref rdtPensionExport);
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }
        #endregion
        #region DeleteRow/DeleteRows
        //The basic deletes using various where clauses
            public bool DeletePensionExportRow(int vintPK)
        {
            // Deletes one row by primary key, with no validation beforehand.
            Boolean blnRtn = true;
        
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            try
            {
                blnRtn = clsDALPensionExport.DeleteRow(vintPK);
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }

        /// <summary>
        /// Takes no key or filter; the data layer's DeleteRows alone decides what is removed.
        /// </summary>
        public bool DeletePensionExportRows()
        {
            Boolean blnRtn = true;
        
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            try
            {
                blnRtn = clsDALPensionExport.DeleteRows();
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }
        #endregion
        #region InsertRow
        /// <summary>
        /// If validation fails, the data layer is not called and rintPKRowJustInserted keeps its
        /// incoming value. With the validator as written, that branch is not taken.
        /// </summary>
        public bool InsertRow(dstPensionExport.tblPensionExportRow vdrPensionExport, 
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate clsPensionExportValidate = new clsPensionExportValidate();

            try
            {
                // The message list goes to the validator by ref, so any messages it adds reach the
                // caller.
                if (clsPensionExportValidate.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                     // rintPKRowJustInserted is passed by ref so the data layer can report the new
                     // key through it.
                     blnRtn = clsDALPensionExport.InsertRow(vdrPensionExport, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same steps as the InsertRow above, but the caller's connection and transaction are
        /// handed to the data layer, so this insert can be grouped with the caller's other writes.
        /// </summary>
        public bool InsertRow(dstPensionExport.tblPensionExportRow vdrPensionExport, 
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnRtn = true;

            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate clsPensionExportValidate = new clsPensionExportValidate();

            try
            {
                if (clsPensionExportValidate.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                     blnRtn = clsDALPensionExport.InsertRow(vdrPensionExport, 
                                                            ref rintPKRowJustInserted,
                                                            ref rcnn,
                                                            ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }
        #endregion
        #region UpdateRow
        /// <summary>
        /// Updates go through the same validator as inserts before any write.
        /// </summary>
        public bool UpdateRow(dstPensionExport.tblPensionExportRow vdrPensionExport,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
        
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate clsPensionExportValidate = new clsPensionExportValidate();
            
            try
            {
                if (clsPensionExportValidate.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    // The key is not tested here; the data layer's UpdateRow decides which stored
                    // row receives the values.
                    blnRtn = clsDALPensionExport.UpdateRow(vdrPensionExport);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional form of UpdateRow, using the caller's connection and transaction once
        /// validation passes.
        /// </summary>
        public bool UpdateRow(dstPensionExport.tblPensionExportRow vdrPensionExport,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn,
                            ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
        
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate clsPensionExportValidate = new clsPensionExportValidate();
            
            try
            {
                if (clsPensionExportValidate.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    blnRtn = clsDALPensionExport.UpdateRow(vdrPensionExport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }
        #endregion
        #region SaveRow
        //Called from the UI
        public bool SaveRow(dstPensionExport.tblPensionExportRow vdrPensionExport,
                            ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
        
            // The data-layer object is made before validation so both branches can use it, while
            // the validator is created inline for the single call.
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            
            try
            {
                // A key above zero means the row is already stored, so it is updated. Zero or a
                // negative key means it is new and is inserted. Like InsertRow and UpdateRow,
                // this path validates first.
                if (!new clsPensionExportValidate().ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted changes only on the insert branch; after a validation
                    // failure or an update it keeps the value the caller passed.
                    blnRtn = false;
                }
                else if (vdrPensionExport.lngPKPensionExport > 0)
                {
                    // For example, lngPKPensionExport 42 updates that stored row, while 0 or -1 is
                    // sent to InsertRow.
                    blnRtn = clsDALPensionExport.UpdateRow(vdrPensionExport);
                }
                else
                {
                    blnRtn = clsDALPensionExport.InsertRow(vdrPensionExport,
                                                        ref rintPKRowJustInserted);
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }

        //Called from the UI
        public bool SaveRow(dstPensionExport.tblPensionExportRow vdrPensionExport,
                            ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
        
            // As in the SaveRow above, the data-layer object is shared by both branches and the
            // validator is created inline.
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            
            try
            {
                // Same choice between update and insert as the method above, after validation,
                // using the caller's transaction.
                if (!new clsPensionExportValidate().ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    blnRtn = false;
                }
                else if (vdrPensionExport.lngPKPensionExport > 0)
                {
                    blnRtn = clsDALPensionExport.UpdateRow(vdrPensionExport, ref rcnn, ref rtrn);
                }
                else
                {
                    // Only this branch sets rintPKRowJustInserted, and it does so through the
                    // caller's connection and transaction.
                    blnRtn = clsDALPensionExport.InsertRow(vdrPensionExport,
                                                        ref rintPKRowJustInserted,
                                                        ref rcnn,
                                                        ref rtrn);
                }
            }
            catch (SqlException err)
            {
                blnRtn = false;
                //send the error back to the caller
                throw err;
            }
            catch (Exception err)
            {
                blnRtn = false;
                throw err;
            }
            return blnRtn;
        }
        #endregion

        #region FK Section 1 - These are calls from the FK Tables

        #region SelectByFK


        /// <summary>
        /// Fills rdtPensionExport with the rows the data layer links to beneficiary key vintFK.
        /// </summary>
        public bool GetRowsByFKBeneficiary(int vintFK,
                                         ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            Boolean blnRtn = true;
        
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            try
            {
                blnRtn = clsDALPensionExport.SelectByFKBeneficiary(vintFK,
                                                                                ref rdtPensionExport);
             }
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }

        #endregion

        #region DeleteByFK


        /// <summary>
        /// Deletes by beneficiary key in one data-layer call; there is no validation and no
        /// transactional overload for this delete.
        /// </summary>
        public bool DeleteRowsByFKBeneficiary(int vintFK)
        {
            Boolean blnRtn = true;
        
            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            try
            {
                blnRtn = clsDALPensionExport.DeleteByFKBeneficiary(vintFK);
            }        
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;    
            }
            return blnRtn;
        }

        #endregion        
        
        #endregion
        #region FK Section 2
        #region SelectByFK2

        /// <summary>
        /// Looks rows up by a definition name string instead of an integer key. The string is
        /// passed unchanged to the data layer, which decides how an empty or null name is matched.
        /// </summary>
        public bool GetPensionExportByDefinitionName(string vstrDefinitionName,
                                                     ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            Boolean blnRtn = true;

            clsDALPensionExport clsDALPensionExport = new clsDALPensionExport();
            try
            {
                // The result is the data layer's flag; an empty table with true means nothing
                // matched rather than a failure.
                blnRtn = clsDALPensionExport.SelectPensionExportByDefinitionName(vstrDefinitionName, ref rdtPensionExport);
            }
            catch (SqlException ex)
            {
                blnRtn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
        #endregion
        #endregion
    }
}
