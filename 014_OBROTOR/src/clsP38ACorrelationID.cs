/*
 * Wraps access to P38ACorrelationID rows for the business layer, giving each call a new
 * DORVAVO.clsDALP38ACorrelationID. Reads and deletes pass straight through and return the data
 * layer's result. InsertRow and UpdateRow first run ValidateP38ACorrelationID, which may append to
 * the caller's message list, and reach the database only when it returns true; SaveRow picks
 * update or insert by the primary key without validating. Overloads taking a SqlConnection and
 * SqlTransaction hand them on so the write runs inside the caller's transaction, and committing is
 * left to the caller. Every exception is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELDAVO;
using DORVAVO.Datasets;
using DORVAVO;

namespace BRASAVEL
{
    public class clsP38ACorrelationID
    {
        /// <summary>
        /// Fills rdtP38ACorrelationID with the row whose primary key is vintPK; what a key with no
        /// matching row gives is decided by SelectRow.
        /// </summary>
        public bool GetP38ACorrelationIDRow(int vintPK, ref DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDDataTable rdtP38ACorrelationID)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();

            try
            {
                // The typed table goes by ref, so the data layer may return a different instance.
                blnReturnValue = objDALP38ACorrelationID.SelectRow(vintPK, ref rdtP38ACorrelationID);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Fills the typed table with all the rows SelectRows returns; no filter is passed.
        /// </summary>
        public bool GetP38ACorrelationIDRows(ref DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDDataTable rdtP38ACorrelationID)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();

            try
            {
                blnReturnValue = objDALP38ACorrelationID.SelectRows(ref rdtP38ACorrelationID);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Deletes the row whose primary key is vintPK and returns DeleteRow's result.
        /// </summary>
        public bool DeleteP38ACorrelationIDRow(int vintPK)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();

            try
            {
                blnReturnValue = objDALP38ACorrelationID.DeleteRow(vintPK);
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Calls DeleteRows with no key or filter, so the data layer alone decides which rows are
        /// removed.
        /// </summary>
        public bool DeleteP38ACorrelationIDRows()
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();

            try
            {
                blnReturnValue = objDALP38ACorrelationID.DeleteRows();
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Validates the row and inserts it only when validation passes. On success,
        /// rintPKRowJustInserted receives what the data layer reports as the new key. On failure it
        /// keeps the caller's value, and the reasons are left in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate objP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                // A new validator per call keeps no state between calls. Messages are appended to
                // rlsBLLMessage and never cleared here, so one list can collect the results for
                // several rows.
                if (objP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALP38ACorrelationID.InsertRow(vdrP38ACorrelationID, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is a false result, not an exception.
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Works like the InsertRow above, but the insert runs on rcnn inside rtrn. A validation
        /// failure returns false without touching the transaction, so the caller decides whether to
        /// roll back.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate objP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                if (objP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID, ref rlsBLLMessage))
                {
                    // The connection and transaction go by ref; this method does not open, commit
                    // or dispose them.
                    blnReturnValue = objDALP38ACorrelationID.InsertRow(vdrP38ACorrelationID, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Validates the row and then updates it by its key. The key is not checked here, so a row
        /// with key 0 goes to UpdateRow as it stands.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate objP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                if (objP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALP38ACorrelationID.UpdateRow(vdrP38ACorrelationID);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Transactional form of UpdateRow, running the update on rcnn within rtrn after
        /// validation.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate objP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                if (objP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALP38ACorrelationID.UpdateRow(vdrP38ACorrelationID, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Inserts or updates depending on the primary key. Unlike InsertRow and UpdateRow, it
        /// calls the data layer directly, so clsP38ACorrelationIDValidate is not run and
        /// rlsBLLMessage is left unchanged.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();

            try
            {
                // A key above 0 means the row already exists: 42 goes to UpdateRow, while 0 or a
                // negative value such as -1 goes to InsertRow and fills rintPKRowJustInserted. The
                // new key is not written back into the row here.
                if (vdrP38ACorrelationID.lngPKP38ACorrelationID > 0)
                {
                    blnReturnValue = objDALP38ACorrelationID.UpdateRow(vdrP38ACorrelationID);
                }
                else
                {
                    blnReturnValue = objDALP38ACorrelationID.InsertRow(vdrP38ACorrelationID, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Transactional SaveRow with the same key rule and no validation; rcnn and rtrn are passed
        /// to whichever call is chosen.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            DORVAVO.clsDALP38ACorrelationID objDALP38ACorrelationID = new DORVAVO.clsDALP38ACorrelationID();

            try
            {
                // Same split as the non-transactional SaveRow: a key greater than 0 updates, and
                // anything else inserts.
                if (vdrP38ACorrelationID.lngPKP38ACorrelationID > 0)
                {
                    blnReturnValue = objDALP38ACorrelationID.UpdateRow(vdrP38ACorrelationID, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = objDALP38ACorrelationID.InsertRow(vdrP38ACorrelationID, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLExcep)
            {
                blnReturnValue = false;
                throw SQLExcep;
            }
            catch (Exception Excep)
            {
                blnReturnValue = false;
                throw Excep;
            }

            return blnReturnValue;
        }
    }
}
