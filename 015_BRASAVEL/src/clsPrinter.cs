/*
 * Reads, deletes and saves printer records through DORVAVO.clsDALPrinter, returning the data
 * layer's success flag and rethrowing any exception it raises. Inserts and updates first pass the
 * row through clsPrinterValidate and stop with false when it fails, so no data-layer write happens
 * for a rejected row. SaveRow picks update or insert from lngPKPrinter. Each write has an overload
 * that forwards the caller's open SqlConnection and SqlTransaction and leaves commit and rollback
 * to that caller. Read methods fill a caller-owned typed table passed by ref.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over DORVAVO.clsDALPrinter. Each method makes a fresh data-layer
    /// object per call and keeps no state between calls.
    /// </summary>
    public class clsPrinter
    {
        /// <summary>
        /// Returns the printer record by its PK
        /// </summary>
        public Boolean GetPrinterRow(int vintPK,
            ref DORVAVO.Datasets.Standard.dstPrinter.tblPrinterDataTable rdtPrinter)
        {
            // Starts true and takes the data layer's result; on any exception the catch rethrows,
            // so the caller sees the exception and never a false from that path.
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPrinter clsDALPrinter = new DORVAVO.clsDALPrinter();
            
            try
            {
                // The caller's table is filled in place; an unknown PK is not turned into an error
                // here, since SelectRow's result is returned as is.
                blnFunctionOk = clsDALPrinter.SelectRow(vintPK, ref rdtPrinter);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Returns all printer records
        /// </summary>
        public Boolean GetPrinterRows(ref DORVAVO.Datasets.Standard.dstPrinter.tblPrinterDataTable rdtPrinter)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPrinter clsDALPrinter = new DORVAVO.clsDALPrinter();

            try
            {
                // No filter is passed, so which printers come back depends only on SelectRows.
                blnFunctionOk = clsDALPrinter.SelectRows(ref rdtPrinter);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// Deletes printer row by its PK
        /// </summary>
        public Boolean DeletePrinterRow(int vintPK)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPrinter clsDALPrinter = new DORVAVO.clsDALPrinter();

            try
            {
                // Deletes by primary key with no validation step; any SqlException from the delete
                // reaches the caller through the rethrow below.
                blnFunctionOk = clsDALPrinter.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

        /// <summary>
        /// Deletes all printer rows
        /// </summary>
        public Boolean DeletePrinterRows()
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPrinter clsDALPrinter = new DORVAVO.clsDALPrinter();

            try
            {
                // Takes no connection or transaction parameter, unlike the save methods, so this
                // bulk delete cannot join a caller's transaction.
                blnFunctionOk = clsDALPrinter.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// Checks the validity of the printer row
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPrinter clsDALPrinter = new DORVAVO.clsDALPrinter();
            clsPrinterValidate clsPrinterValidate = new clsPrinterValidate();

            try
            {
                // An invalid row returns false without a database call, and rintPKRowJustInserted
                // then keeps the value the caller passed in.
                if (clsPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    blnFunctionOk = clsDALPrinter.InsertRow(vdrPrinter, ref rintPKRowJustInserted);
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }
        /// <summary>
        /// Validation is the same as in the overload above, and the insert then runs on rcnn within
        /// rtrn. This method never commits or rolls back, so after a false return or an exception
        /// the caller must end the transaction.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPrinter clsDALPrinter = new DORVAVO.clsDALPrinter();
            clsPrinterValidate clsPrinterValidate = new clsPrinterValidate();

            try
            {
                if (clsPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    blnFunctionOk = clsDALPrinter.InsertRow(vdrPrinter, 
                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// Checks the validity of the printer row before updating
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPrinter clsDALPrinter = new DORVAVO.clsDALPrinter();
            clsPrinterValidate clsPrinterValidate = new clsPrinterValidate();

            try
            {
                // Updates go through the same validator as inserts, so an existing row is held to
                // the same rules when it changes.
                if (clsPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    blnFunctionOk = clsDALPrinter.UpdateRow(vdrPrinter);
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }
        /// <summary>
        /// The update runs on the caller's connection and transaction; as with the insert overload,
        /// ending the transaction is the caller's job.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnFunctionOk = true;
            DORVAVO.clsDALPrinter clsDALPrinter = new DORVAVO.clsDALPrinter();
            clsPrinterValidate clsPrinterValidate = new clsPrinterValidate();

            try
            {
                if (clsPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    blnFunctionOk = clsDALPrinter.UpdateRow(vdrPrinter,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOk = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;

        }

        /// <summary>
        /// If the PK is not 0 then it Updates, otherwise it inserts.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This method goes through InsertRow and UpdateRow, so clsPrinterValidate runs and
            // any messages are left in rlsBLLMessage.
            Boolean blnFunctionOk = true;

            try
            {
                // An lngPKPrinter above 0 means an existing printer. For example, 8 goes to
                // UpdateRow and leaves rintPKRowJustInserted unchanged. A value of 0 goes to
                // InsertRow, which passes rintPKRowJustInserted to the data layer for the new key.
                if (vdrPrinter.lngPKPrinter > 0)
                {
                    blnFunctionOk = UpdateRow(vdrPrinter, ref rlsBLLMessage);
                }
                else
                {
                    blnFunctionOk = InsertRow(vdrPrinter, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }
        /// <summary>
        /// Transactional form of SaveRow. It also validates before writing, using the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            Boolean blnFunctionOk = true;

            try
            {
                // Uses the same PK test, with both branches forwarding rcnn and rtrn so the whole
                // save stays inside the caller's transaction.
                if (vdrPrinter.lngPKPrinter > 0)
                {
                    blnFunctionOk = UpdateRow(vdrPrinter, ref rlsBLLMessage,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOk = InsertRow(vdrPrinter, 
                        ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFunctionOk = false;
                throw ex;
            }

            return blnFunctionOk;
        }

    }

}
