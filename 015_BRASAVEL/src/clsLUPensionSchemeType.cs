/*
 * Business-layer wrapper for pension scheme type lookup rows: each method creates its own
 * clsDALLUPensionSchemeType, passes the caller's typed table or row through, and returns the DAL's
 * boolean. GetPKFromPensionSchemeTypeName turns a scheme type name into its primary key by
 * selecting into the caller's table and reading the first row. Inserts and updates run
 * clsLUPensionSchemeTypeValidate first and reach the DAL only if it passes. SaveRow chooses
 * between them by the row's key, and the connection-and-transaction overloads hand the caller's
 * transaction to the DAL. The class keeps no fields, so calls share no state.
 */
using System;
using Microsoft.Win32;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields; every method works on its arguments and on objects it creates during the
    /// call.
    /// </summary>
    public class clsLUPensionSchemeType
    {      
        /// <summary>
        /// Looks up a scheme type by name and writes its key to rlngPKLUPensionSchemeType, leaving
        /// the selected rows in the caller's table. When the select returns false, the key argument
        /// keeps whatever value the caller passed, so callers must test the return value before
        /// using the key.
        /// </summary>
        public bool GetPKFromPensionSchemeTypeName(ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType, string vstrPensionSchemeType, ref int rlngPKLUPensionSchemeType)
        {
            bool blnSuccess = true;

            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();
           
            try
            {
                blnSuccess = DALLUPensionSchemeType.SelectPKFromPensionSchemeType(ref rdtLUPensionSchemeType, vstrPensionSchemeType);
                // The first row is read only after a successful select. If the table is empty at
                // this point, Rows[0] throws IndexOutOfRangeException, which the catch below
                // passes on to the caller.
                if (blnSuccess)
                {
                    DORVAVO.Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeRow drLUPensionSchemeType;
                    // Only the first row is used; if several rows share the name, the key comes
                    // from whichever row the select placed first.
                    drLUPensionSchemeType = (DORVAVO.Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeRow)rdtLUPensionSchemeType.Rows[0];
                    // The int key is copied out of the row, so later changes to the table do not
                    // alter the value already handed back.
                    rlngPKLUPensionSchemeType = drLUPensionSchemeType.lngPKLUPensionSchemeType;
                }
            }
            catch (SqlException SQLExc)
            {
                // Exceptions, including one from reading Rows[0], reach the caller after the flag
                // is set; they are never turned into a false return.
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;

        }

        /// <summary>
        /// Gives a newly created row neutral values so that every listed column holds something
        /// before the caller fills it. The key column is not set here, so SaveRow's choice between
        /// insert and update depends on the key the row already has.
        /// </summary>
        public bool SetRowDefaults(ref dstLUPensionSchemeType.tblLUPensionSchemeTypeRow rdrLUPensionSchemeType)
        {
            bool blnSuccess = true;

            try
            {
                rdrLUPensionSchemeType.lngSortOrder = 0;
                rdrLUPensionSchemeType.blnModifiable = false;
                rdrLUPensionSchemeType.strDescription = "";
                rdrLUPensionSchemeType.blnMainPension = false;
                rdrLUPensionSchemeType.blnAdditionalPension = false;
                rdrLUPensionSchemeType.lngenm = 0;
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads the row with key vintPK into the caller's table through the DAL's SelectRow.
        /// </summary>
        public bool GetLUPensionSchemeTypeRow(int vintPK, ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
        {
            bool blnSuccess = true;

            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                blnSuccess = DALLUPensionSchemeType.SelectRow(vintPK, ref rdtLUPensionSchemeType);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads all rows that SelectRows returns, with no filter applied here.
        /// </summary>
        public bool GetLUPensionSchemeTypeRows(ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
        {
            bool blnSuccess = true;

            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                blnSuccess = DALLUPensionSchemeType.SelectRows(ref rdtLUPensionSchemeType);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Deletes one row by key, with no validation step.
        /// </summary>
        public bool DeleteLUPensionSchemeTypeRow(int vintPK)
        {
            bool blnSuccess = true;

            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                blnSuccess = DALLUPensionSchemeType.DeleteRow(vintPK);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Calls DeleteRows with no filter; only that DAL method decides what the delete covers.
        /// </summary>
        public bool DeleteLUPensionSchemeTypeRows()
        {
            bool blnSuccess = true;

            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                blnSuccess = DALLUPensionSchemeType.DeleteRows();
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validation gates the insert. On failure the method returns false, skips the DAL and
        /// leaves rintPKRowJustInserted unchanged. On success it returns the DAL's result, and the
        /// new key comes back through the ref argument.
        /// </summary>
        public bool InsertRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            clsLUPensionSchemeTypeValidate classLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();

            try
            {
                if (classLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(vdrLUPensionSchemeType, ref rlsBLLMessage))
                {
                    blnSuccess = DALLUPensionSchemeType.InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }

            }

            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional insert: the caller's connection and transaction are passed by ref to the
        /// DAL, and committing or rolling back remains the caller's job.
        /// </summary>
        public bool InsertRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            clsLUPensionSchemeTypeValidate classLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();

            try
            {
                if (classLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(vdrLUPensionSchemeType, ref rlsBLLMessage))
                {
                    blnSuccess = DALLUPensionSchemeType.InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }

            }

            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates, then updates through the DAL without any caller transaction.
        /// </summary>
        public bool UpdateRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            clsLUPensionSchemeTypeValidate classLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();

            try
            {
                if (classLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(vdrLUPensionSchemeType, ref rlsBLLMessage))
                {
                    blnSuccess = DALLUPensionSchemeType.UpdateRow(vdrLUPensionSchemeType);
                }
                else
                { blnSuccess = false; }

            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional update; a validation failure returns false before the connection or
        /// transaction is passed to the DAL.
        /// </summary>
        public bool UpdateRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            clsLUPensionSchemeTypeValidate classLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();

            try
            {
                if (classLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(vdrLUPensionSchemeType, ref rlsBLLMessage))
                {
                    blnSuccess = DALLUPensionSchemeType.UpdateRow(vdrLUPensionSchemeType, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Routes on lngPKLUPensionSchemeType. For example, a key of 5 updates the existing row,
        /// while 0 or a negative key inserts and sets rintPKRowJustInserted through the DAL.
        /// </summary>
        public bool SaveRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrLUPensionSchemeType.lngPKLUPensionSchemeType > 0)
                {
                    blnSuccess = this.UpdateRow(vdrLUPensionSchemeType, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same key test, routed to the transactional overloads so the save joins the caller's
        /// transaction.
        /// </summary>
        public bool SaveRow(dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrLUPensionSchemeType.lngPKLUPensionSchemeType > 0)
                {
                    blnSuccess = this.UpdateRow(vdrLUPensionSchemeType, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }

         /// <summary>
         /// Selects rows by the value venm through the DAL's SelectByEnumlngenm, filling the
         /// caller's table; the row type carries an lngenm column, which SetRowDefaults sets to 0.
         /// </summary>
         public bool GetRowsByEnumlngenm(int venm, ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
        {
            bool blnSuccess = true;

            clsDALLUPensionSchemeType DALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                blnSuccess = DALLUPensionSchemeType.SelectByEnumlngenm(venm, ref rdtLUPensionSchemeType);
            }
            catch (SqlException SQLExc)
            {
                blnSuccess = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnSuccess = false;
                throw Exc;
            }

            return blnSuccess;
        }
    }
}
