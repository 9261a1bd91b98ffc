/*
 * Business-layer wrapper for department rows, built the same way as the default-user-management
 * class. Each method creates its own clsDALDepartment, plus a clsDepartmentValidate for inserts
 * and updates, forwards the call and rethrows any exception. Besides plain get, delete and save,
 * it offers selects filtered by company key, portal status or WPK key, and a delete by company
 * key. It also has helpers that write and fetch a department named "(None)" for a company. Writes
 * come in pairs: one uses the data layer's own connection, the other takes the caller's
 * SqlConnection and SqlTransaction. GetDepartmentPKFromWPK is a static lookup that goes through
 * GetRowsByWPKDepartment to turn a WPK key into the department's own key.
 */
using System;
using System.Collections.Generic;

using System.Windows.Forms;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields; GetDepartmentPKFromWPK creates its own instance, so static callers need no
    /// object.
    /// </summary>
    public class clsDepartment
    {
        #region Default settings

        /// <summary>
        /// Sets some default values for new row.
        /// </summary>
        /// <param name="rdrDepartment">Data row to set.</param>
        /// <returns>Boolean value, true = success or false = failure.</returns>
        public bool SetRowDefaults(ref dstDepartment.tblDepartmentRow rdrDepartment)
        {
            bool blnRV = true;

            try
            {
                // Gives each listed column a concrete value: zero for the company, portal-status
                // and WPK numbers, false for blnModifiable, and empty strings for the name and
                // codes. The department key is not set here, so SaveRow's insert-or-update test
                // sees whatever key the row already has.
                rdrDepartment.lngFKCompany = 0;

                rdrDepartment.blnModifiable = false;

                rdrDepartment.strDepartmentName = "";
                rdrDepartment.strShortCode = "";
                rdrDepartment.strDepartmentGLCode = "";

                rdrDepartment.lngenmPortalStatus = 0;
                rdrDepartment.lngWPKDepartment = 0;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion

        #region Data Methods

        /// <summary>
        /// Hands key vintPK and the table to SelectRow; the returned flag is the data layer's own,
        /// and the table is passed by reference for it to fill.
        /// </summary>
        public bool GetDepartmentRow(int vintPK, ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.SelectRow(vintPK, ref rdtDepartment);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Forwards to SelectRows with no filter, filling the table passed in.
        /// </summary>
        public bool GetDepartmentRows(ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.SelectRows(ref rdtDepartment);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Deletes by key through the data layer; SQL errors come back as exceptions, not as false.
        /// </summary>
        public bool DeleteDepartmentRow(int vintPK)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Passes no argument, so the scope of the delete is whatever the data layer's DeleteRows
        /// covers.
        /// </summary>
        public bool DeleteDepartmentRows()
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion

        #region Business Logic Methods

        /// <summary>
        /// Validation gate for inserts. The data layer's InsertRow runs, and writes the new key
        /// into rintPKRowJustInserted, only when ValidateDepartment returns true. Otherwise false
        /// is returned and the key variable keeps its incoming value.
        /// </summary>
        public bool InsertRow(dstDepartment.tblDepartmentRow vdrDepartment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();
            clsDepartmentValidate objDepartmentValidate = new clsDepartmentValidate();

            try
            {
                if (objDepartmentValidate.ValidateDepartment(vdrDepartment, ref rlsBLLMessage))
                {
                    blnRV = objDALDepartment.InsertRow(vdrDepartment, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRV = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Same gate as the insert above, but the connection and transaction are passed on
        /// unchanged. Nothing here opens, commits or rolls back, so finishing the transaction is
        /// the caller's job.
        /// </summary>
        public bool InsertRow(dstDepartment.tblDepartmentRow vdrDepartment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();
            clsDepartmentValidate objDepartmentValidate = new clsDepartmentValidate();

            try
            {
                if (objDepartmentValidate.ValidateDepartment(vdrDepartment, ref rlsBLLMessage))
                {
                    blnRV = objDALDepartment.InsertRow(vdrDepartment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRV = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Update counterpart of InsertRow: the row is validated first, and UpdateRow is called
        /// only when validation passes.
        /// </summary>
        public bool UpdateRow(dstDepartment.tblDepartmentRow vdrDepartment, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();
            clsDepartmentValidate objDepartmentValidate = new clsDepartmentValidate();

            try
            {
                if (objDepartmentValidate.ValidateDepartment(vdrDepartment, ref rlsBLLMessage))
                {
                    blnRV = objDALDepartment.UpdateRow(vdrDepartment);
                }
                else
                {
                    blnRV = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Transactional update; rcnn and rtrn go straight to the data layer, as in the
        /// transactional InsertRow.
        /// </summary>
        public bool UpdateRow(dstDepartment.tblDepartmentRow vdrDepartment, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();
            clsDepartmentValidate objDepartmentValidate = new clsDepartmentValidate();

            try
            {
                if (objDepartmentValidate.ValidateDepartment(vdrDepartment, ref rlsBLLMessage))
                {
                    blnRV = objDALDepartment.UpdateRow(vdrDepartment, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRV = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// A positive lngPKDepartment means the row already exists; zero or negative means it is
        /// new. For example, key 0 leads to InsertRow, which fills rintPKRowJustInserted. Key 12
        /// leads to UpdateRow, and rintPKRowJustInserted is left unchanged.
        /// </summary>
        public bool SaveRow(dstDepartment.tblDepartmentRow vdrDepartment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRV = true;

            try
            {
                if (vdrDepartment.lngPKDepartment > 0)
                {
                    blnRV = this.UpdateRow(vdrDepartment, ref rlsBLLMessage);
                }
                else
                {
                    blnRV = this.InsertRow(vdrDepartment, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Same key test as the SaveRow above, routing to the transactional overloads so either
        /// branch writes on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstDepartment.tblDepartmentRow vdrDepartment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRV = true;

            try
            {
                if (vdrDepartment.lngPKDepartment > 0)
                {
                    blnRV = this.UpdateRow(vdrDepartment, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRV = this.InsertRow(vdrDepartment, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion

        #region Custom Select

        /// <summary>
        /// Filtered select by company key; the table is filled through SelectByFKCompany and the
        /// flag is that call's result.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.SelectByFKCompany(vintFK, ref rdtDepartment);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// venm is a plain int passed unchanged to SelectByEnumPortalStatus; SetRowDefaults gives
        /// new rows a status of zero.
        /// </summary>
        public bool GetRowsByEnumPortalStatus(int venm, ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.SelectByEnumPortalStatus(venm, ref rdtDepartment);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Select by the WPK key. GetDepartmentPKFromWPK reads the first row of this table when
        /// this method returns true.
        /// </summary>
        public bool GetRowsByWPKDepartment(int vlngWPK, ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.SelectByWPKDepartment(vlngWPK, ref rdtDepartment);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion

        #region Custom Delete

        /// <summary>
        /// Deletes through DeleteByFKCompany for company key vintFK; no validation or message list
        /// is involved.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion

        #region New Company None Department methods

        /// <summary>
        /// Builds a fresh row from a new typed table, sets only the company key and the name
        /// "(None)", and inserts it directly through the data layer. Unlike InsertRow, it runs
        /// neither SetRowDefaults nor the validator, so the other columns carry whatever NewRow
        /// gives them.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRV = true;

            dstDepartment.tblDepartmentDataTable dt = new dstDepartment.tblDepartmentDataTable();
            dstDepartment.tblDepartmentRow dr;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                // NewRow creates a row with the table's schema; the cast gives access to the typed
                // column properties.
                dr = (dstDepartment.tblDepartmentRow)dt.NewRow();

                dr.lngFKCompany = vintFKCompany;
                dr.strDepartmentName = "(None)";

                blnRV = objDALDepartment.InsertRow(dr, ref rintPKRowJustInserted);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Same as the InsertNoneRow above, but the insert runs on the caller's connection and
        /// transaction. This lets the "(None)" row be written inside a larger unit of work that the
        /// caller commits or rolls back.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRV = true;

            dstDepartment.tblDepartmentDataTable dt = new dstDepartment.tblDepartmentDataTable();
            dstDepartment.tblDepartmentRow dr;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                dr = (dstDepartment.tblDepartmentRow)dt.NewRow();

                dr.lngFKCompany = vintFKCompany;
                dr.strDepartmentName = "(None)";

                blnRV = objDALDepartment.InsertRow(dr, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Fetches through SelectNoneByFKCompany for company vintFK; the table filling and the
        /// result flag both come from the data layer.
        /// </summary>
        public bool GetNoneByFKCompany(int vintFK, ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRV = true;
            clsDALDepartment objDALDepartment = new clsDALDepartment();

            try
            {
                blnRV = objDALDepartment.SelectNoneByFKCompany(vintFK, ref rdtDepartment);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion
    
        #region Utility Methods

        /// <summary>
        /// Maps a WPK key to the department key. When GetRowsByWPKDepartment reports true, the
        /// first row's lngPKDepartment is returned; otherwise the result stays 0. For example, if
        /// WPK 40 selects a row whose key is 9, the result is 9. If several rows match, only the
        /// first one counts.
        /// </summary>
        public static int GetDepartmentPKFromWPK(int lngWPKDepartment)
        {
            int intRV =  0;

            dstDepartment.tblDepartmentDataTable dt = new dstDepartment.tblDepartmentDataTable();
            clsDepartment objDepartment = new clsDepartment();

            try
            {
                if (objDepartment.GetRowsByWPKDepartment(lngWPKDepartment, ref dt))
                {
                    // dt[0] is the first row of the table the select filled.
                    intRV = dt[0].lngPKDepartment;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // Exceptions are rethrown, so a failed lookup reaches the caller as an exception
                // rather than as 0.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return intRV;
        }

        #endregion

        
    }
}
