/*
 * Business layer for payment sources. It reads rows by key, company, WPK, WFK, description or
 * employee, creates a "(None)" source for a company, resets row defaults, and inserts, updates,
 * saves or deletes rows. Most methods build a fresh clsDALPaymentSource, forward their arguments,
 * return its boolean and rethrow any exception. InsertRow and UpdateRow run
 * clsPaymentSourceValidate first, and SaveRow routes through them, while InsertNoneRow calls the
 * DAL directly. Overloads with SqlConnection and SqlTransaction pass them to the DAL by reference,
 * and the static GetPaymentSourcePKFromWPK maps a WPK to a local key through
 * GetRowsByWPKPaymentSource.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Keeps no state; every method works only through its arguments and a new DAL object.
    /// </summary>
    public class clsPaymentSource
    {

        /// <summary>
        /// Fetches the company's "(None)" payment source through SelectNoneRecordByFKCompany;
        /// GetNoneByFKCompany makes the same DAL call.
        /// </summary>
        public bool GetNoneRecordByFKCompany(int vintFK,
            ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.SelectNoneRecordByFKCompany(vintFK,
                    ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Creates the "(None)" source for company vintFKCompany and returns its new key through
        /// rintPKRowJustInserted. The row goes straight to the DAL without
        /// clsPaymentSourceValidate, so rlsBLLMessage is not filled.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                // NewRow builds a typed row from the table's schema without adding it to the
                // table. Only the company key and name are set, and the other columns keep what
                // NewRow gives them, because SetRowDefaults is not called here.
                drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();
                drPaymentSource.lngFKCompany = vintFKCompany;
                // This literal is stored as the name of every placeholder source created by either
                // InsertNoneRow overload.
                drPaymentSource.strPaymentSource = "(None)";

                blnSuccess = objDALPaymentSource.InsertRow(drPaymentSource, ref rintPKRowJustInserted);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of InsertNoneRow: the same "(None)" row is passed to the DAL insert
        /// with the caller's connection and transaction, and committing or rolling back is left to
        /// the caller.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();
                drPaymentSource.lngFKCompany = vintFKCompany;
                drPaymentSource.strPaymentSource = "(None)";

                blnSuccess = objDALPaymentSource.InsertRow(drPaymentSource, 
                    ref rintPKRowJustInserted,
                    ref rcnn,
                    ref rtrn);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Looks up one source by key and copies its name into rstrPaymentSource. The found flag
        /// comes from the row count, not from the DAL's return value. With no row it returns false
        /// and leaves rstrPaymentSource as passed in, and since there is no try/catch, exceptions
        /// reach the caller directly.
        /// </summary>
        public bool GetPaymentSourceFromPK(int vintPKPaymentSource, ref string rstrPaymentSource)
        {
            bool blnFound = true;
            clsPaymentSource objPaymentSource = new clsPaymentSource();
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();

            objDALPaymentSource.SelectRow(vintPKPaymentSource, ref dtPaymentSource);

            if (dtPaymentSource.Rows.Count > 0)
            {
                // Only the first row is read.
                dstPaymentSource.tblPaymentSourceRow drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.Rows[0];
                rstrPaymentSource = drPaymentSource.strPaymentSource;
            }
            else
            {
                blnFound = false;
            }

            return blnFound;
        }

        /// <summary>
        /// Makes the same DAL call as GetNoneRecordByFKCompany; the two differ only in name.
        /// </summary>
        public bool GetNoneByFKCompany(int vintFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.SelectNoneRecordByFKCompany(vintFK, ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Forwards a description and company key to the DAL lookup of the same name; how the
        /// description is matched is decided there.
        /// </summary>
        public bool PaymentSourceByDescriptionAndCompany
            (string vstrDescription, int vlngFKCompany, 
            ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.PaymentSourceByDescriptionAndCompany(vstrDescription, 
                    vlngFKCompany, ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads the company's payment sources as selected by the DAL query
        /// SelectPaymentSourceForNESTByCompany.
        /// </summary>
        public bool GetPaymentSourcesForNESTByCompany(int vlngFKCompany, 
            ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.SelectPaymentSourceForNESTByCompany(vlngFKCompany, 
                    ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Returns the payment source rows that the DAL relates to employee vlngFKEmployee.
        /// </summary>
        public bool GetPaymentSourceByEmployee(int vlngFKEmployee, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.SelectPaymentSourceByEmployee(vlngFKEmployee, ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Translates a WPK into the local lngPKPaymentSource. It returns 0 when
        /// GetRowsByWPKPaymentSource reports false; otherwise it uses the first row's key, so a
        /// lookup that loads one row with key 42 returns 42.
        /// </summary>
        public static int GetPaymentSourcePKFromWPK(int lngWPKPaymentSource)
        {
            // 0 is the no-match result, so callers must treat 0 as not found rather than as a real
            // key.
            int intPKPaymentSource = 0;
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            // A new instance is needed because this method is static and the lookup it uses is an
            // instance method.
            clsPaymentSource objPaymentSource = new clsPaymentSource();
            try
            {
                if (objPaymentSource.GetRowsByWPKPaymentSource(lngWPKPaymentSource, ref dtPaymentSource))
                {
                    // If the DAL loads several rows for one WPK, only the first row's key is
                    // returned.
                    intPKPaymentSource = dtPaymentSource[0].lngPKPaymentSource;
                }
                
            }
            catch (SqlException sqlex)
            {
                throw sqlex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return intPKPaymentSource;

        }

        /// <summary>
        /// Resets the name and NEST reference to empty and the company, WPK, WFK and portal-status
        /// values to zero. lngPKPaymentSource is not touched, so SaveRow's key test still sees
        /// whatever key the row already had.
        /// </summary>
        public bool SetRowDefaults(ref dstPaymentSource.tblPaymentSourceRow rdrPaymentSource)
        {
            bool blnSuccess = true;

            try
            {
                rdrPaymentSource.strPaymentSource = "";
                rdrPaymentSource.lngFKCompany = 0;
                rdrPaymentSource.strNESTPaymentSourceReference = "";
                rdrPaymentSource.lngWPKPaymentSource = 0;
                rdrPaymentSource.lngWFKCompany = 0;
                rdrPaymentSource.lngenmPortalStatus = 0;
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fills the table with the row keyed by vintPK and returns the DAL flag;
        /// GetPaymentSourceFromPK uses the same DAL SelectRow but reports found or not found from
        /// the row count instead.
        /// </summary>
        public bool GetPaymentSourceRow(int vintPK,
            ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.SelectRow(vintPK, ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Loads all rows returned by the DAL SelectRows into the caller's table.
        /// </summary>
        public bool GetPaymentSourceRows(ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.SelectRows(ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the single source keyed by vintPK and returns the DAL's flag.
        /// </summary>
        public bool DeletePaymentSourceRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Passes no key or filter, so the scope of this delete is set entirely by the DAL
        /// DeleteRows.
        /// </summary>
        public bool DeletePaymentSourceRows()
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Messages from clsPaymentSourceValidate go into rlsBLLMessage, and the DAL insert runs
        /// only when validation passes, setting rintPKRowJustInserted. A false return means failed
        /// validation or a DAL failure; exceptions are rethrown rather than turned into false.
        /// </summary>
        public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate objPaymentSourceValidate = new clsPaymentSourceValidate();

            try
            {
                if (objPaymentSourceValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPaymentSource.InsertRow(vdrPaymentSource, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so no insert happens and rintPKRowJustInserted is left
                    // unchanged.
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same as InsertRow but passes the caller's connection and transaction to the DAL; a
        /// failed validation returns false before either is passed on.
        /// </summary>
        public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate objPaymentSourceValidate = new clsPaymentSourceValidate();

            try
            {
                if (objPaymentSourceValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPaymentSource.InsertRow(vdrPaymentSource, 
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Validates the row and, only if it passes, updates it through the DAL.
        /// </summary>
        public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate objPaymentSourceValidate = new clsPaymentSourceValidate();

            try
            {
                if (objPaymentSourceValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPaymentSource.UpdateRow(vdrPaymentSource);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional UpdateRow; nothing here commits or rolls back, so that stays with the
        /// caller.
        /// </summary>
        public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate objPaymentSourceValidate = new clsPaymentSourceValidate();

            try
            {
                if (objPaymentSourceValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))
                {
                    blnSuccess = objDALPaymentSource.UpdateRow(vdrPaymentSource
                        ,ref rcnn
                        ,ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Updates when lngPKPaymentSource is positive and inserts otherwise, so a new row with key
        /// 0 is inserted and rintPKRowJustInserted receives the new key. Both branches call this
        /// class's own UpdateRow or InsertRow, so the row is validated first on either path.
        /// </summary>
        public bool SaveRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrPaymentSource.lngPKPaymentSource > 0)
                {
                    blnSuccess = UpdateRow(vdrPaymentSource, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = InsertRow(vdrPaymentSource, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional SaveRow: the same positive-key test, with the connection and transaction
        /// passed on through UpdateRow or InsertRow.
        /// </summary>
        public bool SaveRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            try
            {
                if (vdrPaymentSource.lngPKPaymentSource > 0)
                {
                    blnSuccess = UpdateRow(vdrPaymentSource
                        ,ref rlsBLLMessage
                        ,ref rcnn
                        ,ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrPaymentSource
                        ,ref rintPKRowJustInserted
                        ,ref rlsBLLMessage
                        ,ref rcnn
                        ,ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Returns all sources that the DAL links to local company key vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
            ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.SelectByFKCompany(vintFK, ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Looks up sources by WFK, which is taken as a long, unlike the int-keyed company lookup
        /// above.
        /// </summary>
        public bool GetRowsByWFKCompany(long vlngWFK,
            ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.SelectByWFKCompany(vlngWFK, ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes every source that the DAL links to company vintFK and returns its flag.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                blnSuccess = objDALPaymentSource.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Exposes method of the acces class enabling the retreival of rows matching
        /// a WPK (portal unique key)  .
        /// </summary>
        /// <returns>boolean</returns>
        public bool GetRowsByWPKPortalPaymentSource(int vlngWPK,
            ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                // Calls SelectByWPKPortalPaymentSource, a different DAL query from the
                // SelectByWPKPaymentSource used by GetRowsByWPKPaymentSource, although both take a
                // WPK.
                blnSuccess = objDALPaymentSource.SelectByWPKPortalPaymentSource(vlngWPK,
                    ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Exposes method of the acces class enabling the deletion of rows matching
        /// a WFK (portal company key)  .
        /// </summary>
        /// <returns>boolean</returns>
        public bool DeleteRowsByWFKCompany(long vlngWFK)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                // The WFK is passed as a long, matching GetRowsByWFKCompany.
                blnSuccess = objDALPaymentSource.DeleteByWFKCompany(vlngWFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Exposes method of the acces class enabling the retreival of rows matching a WPK (portal unique key) 
        /// on an record in the underlying table.
        /// </summary>
        /// <param name="vlngWPK">Integer - contains the WPK requested</param>
        /// <param name="rdtPaymentSource">dstPaymentSource.tblPaymentSourceDataTable, contains the row(s) retrieved passed by reference</param>
        /// <returns>boolean, true is successful</returns>
        public bool GetRowsByWPKPaymentSource(int vlngWPK,
            ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnSuccess = true;
            clsDALPaymentSource objDALPaymentSource = new clsDALPaymentSource();

            try
            {
                // GetPaymentSourcePKFromWPK depends on this result: only a true value makes it
                // read the first row's key.
                blnSuccess = objDALPaymentSource.SelectByWPKPaymentSource(vlngWPK, ref rdtPaymentSource);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }



    }
}
