/*
 * Passes clsReportDeptDivLoc requests on to clsDALReportDeptDivLoc, creating a new data-layer
 * object inside each method, so nothing is kept between calls. Reads fill a typed table that the
 * caller supplies, and deletes run by primary key, by foreign key, or with no key. Insert and
 * update run clsReportDeptDivLocValidate first and reach the data layer only when it returns true,
 * but SaveRow chooses insert or update by key and goes straight to the data layer. Write overloads
 * taking rcnn and rtrn let several writes share one connection and transaction owned by the
 * caller. Exceptions are rethrown, so a false result always comes from validation or the data
 * layer.
 */
#region Using

using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

#endregion Using

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, and every method works only with local objects, so one instance can serve any
    /// number of calls in any order.
    /// </summary>
    public class clsReportDeptDivLoc
    {

        #region Constructor

        #endregion Constructor

        #region Select

        /// <summary>
        /// Reads one row by vintPK through the data layer's SelectRow. The caller's table goes in
        /// by ref, so the data layer can fill it or replace it, and its bool result is handed back
        /// unchanged.
        /// </summary>
        public bool GetReportDeptDivLocRow(int vintPK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {

            // Starts true, but the normal path always overwrites it with the data layer's result,
            // so the caller never sees this starting value.
            bool blnReturn = true;

            // A new data-layer object is made for each call; nothing is cached on this class
            // between calls.
            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                blnReturn = objDALReportDeptDivLoc.SelectRow(vintPK, ref rdtReportDeptDivLoc);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                // The SqlException is rethrown to the caller, and the return below is skipped; a
                // database error never becomes a false return.
                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                // Any other exception is rethrown the same way. The SqlException clause has to
                // come first, because C# requires a more specific catch to come before a general
                // one.
                throw ex;

            }

            // Reached only when no exception was thrown, so the value is whatever the data layer
            // returned.
            return blnReturn;

        }

        /// <summary>
        /// Works like the single-row read but passes no key, so SelectRows alone decides which rows
        /// end up in rdtReportDeptDivLoc.
        /// </summary>
        public bool GetReportDeptDivLocRows(ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                blnReturn = objDALReportDeptDivLoc.SelectRows(ref rdtReportDeptDivLoc);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Select

        #region Delete

        /// <summary>
        /// vintPK is passed to DeleteRow with no check here, so zero or negative keys reach the
        /// data layer as given.
        /// </summary>
        public bool DeleteReportDeptDivLocRow(int vintPK)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                blnReturn = objDALReportDeptDivLoc.DeleteRow(vintPK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        /// <summary>
        /// Takes no key; which rows DeleteRows removes is decided entirely inside the data layer.
        /// </summary>
        public bool DeleteReportDeptDivLocRows()
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                blnReturn = objDALReportDeptDivLoc.DeleteRows();

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Delete

        #region Insert

        /// <summary>
        /// Validation gates the write. If ValidateReportDeptDivLoc returns false, the data layer's
        /// InsertRow is never called, rintPKRowJustInserted keeps its incoming value, and false is
        /// returned with rlsBLLMessage as the validator left it.
        /// </summary>
        public bool InsertRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            // The validator is created per call, like the data-layer object, so no validation
            // state carries over between rows.
            clsReportDeptDivLocValidate objReportDeptDivLocValidate = new clsReportDeptDivLocValidate();

            try
            {

                if (objReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc, ref rlsBLLMessage))
                {

                    // Only a row that passed validation gets here. The data layer receives
                    // rintPKRowJustInserted by ref and may write the new key into it.
                    blnReturn = objDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc, ref rintPKRowJustInserted);

                }

                else
                {

                    // The row failed validation, so no database work is done.
                    blnReturn = false;

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        /// <summary>
        /// Uses the same validation gate, then passes the caller's rcnn and rtrn by ref to the data
        /// layer. When validation fails, nothing is sent over the connection, and the transaction
        /// stays as it was for the caller to commit or roll back.
        /// </summary>
        public bool InsertRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            clsReportDeptDivLocValidate objReportDeptDivLocValidate = new clsReportDeptDivLocValidate();

            try
            {

                if (objReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc, ref rlsBLLMessage))
                {

                    blnReturn = objDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }

                else
                {

                    blnReturn = false;

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Insert

        #region Update
        /// <summary>
        /// Validates, then updates. There is no key check here, unlike SaveRow, so the data layer
        /// receives whatever lngPKReportDeptDivLoc the row holds.
        /// </summary>
        public bool UpdateRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            clsReportDeptDivLocValidate objReportDeptDivLocValidate = new clsReportDeptDivLocValidate();

            try
            {

                if (objReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc, ref rlsBLLMessage))
                {

                    blnReturn = objDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc);


                }

                else
                {

                    blnReturn = false;

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        /// <summary>
        /// Same as the plain update, but the data layer runs on the caller's connection and
        /// transaction, passed by ref.
        /// </summary>
        public bool UpdateRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            clsReportDeptDivLocValidate objReportDeptDivLocValidate = new clsReportDeptDivLocValidate();

            try
            {

                if (objReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc, ref rlsBLLMessage))
                {

                    blnReturn = objDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc, ref rcnn, ref rtrn);


                }

                else
                {

                    blnReturn = false;

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Update

        #region Save

        /// <summary>
        /// Chooses insert or update from the row's key without calling clsReportDeptDivLocValidate,
        /// so rlsBLLMessage comes back exactly as it was passed in. For example,
        /// lngPKReportDeptDivLoc = 42 sends the row to the data layer's UpdateRow and leaves
        /// rintPKRowJustInserted alone, while 0 or -1 sends it to InsertRow.
        /// </summary>
        public bool SaveRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                // Only a strictly positive key is treated as an existing row; zero and negative
                // values both take the insert branch.
                if (vdrReportDeptDivLoc.lngPKReportDeptDivLoc > 0)
                {

                    blnReturn = objDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc);

                }

                else
                {

                    blnReturn = objDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc, ref rintPKRowJustInserted);

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        /// <summary>
        /// Transactional form of the same key-based choice, also without validation; rcnn and rtrn
        /// go to whichever data-layer call is picked.
        /// </summary>
        public bool SaveRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                if (vdrReportDeptDivLoc.lngPKReportDeptDivLoc > 0)
                {

                    blnReturn = objDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc, ref rcnn, ref rtrn);

                }

                else
                {

                    blnReturn = objDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }

        #endregion Save


        #region SelectBy FK

        #region SelectBy FKReport
        /// <summary>
        /// Passes vintFK unchecked to SelectByFKReport, which decides which rows go into the
        /// caller's table.
        /// </summary>
        public bool GetRowsByFKReport(int vintFK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                blnReturn = objDALReportDeptDivLoc.SelectByFKReport(vintFK, ref rdtReportDeptDivLoc);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion SelectBy FKReport

        #region SelectBy FKCompany
        /// <summary>
        /// Same as the Report lookup, but the rows come from SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                blnReturn = objDALReportDeptDivLoc.SelectByFKCompany(vintFK, ref rdtReportDeptDivLoc);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion SelectBy FKCompany

        #endregion SelectBy FK


        #region DeleteBy FK

        #region DeleteBy FKReport
        /// <summary>
        /// Deletes through DeleteByFKReport, with no validation or confirmation in front of it, so
        /// a call acts at once on the given key.
        /// </summary>
        public bool DeleteRowsByFKReport(int vintFK)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                blnReturn = objDALReportDeptDivLoc.DeleteByFKReport(vintFK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion Delete By FKReport

        #region DeleteBy FKCompany
        /// <summary>
        /// Company counterpart of the delete above; vintFK goes to DeleteByFKCompany as given.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {

            bool blnReturn = true;

            clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {

                blnReturn = objDALReportDeptDivLoc.DeleteByFKCompany(vintFK);

            }

            catch (System.Data.SqlClient.SqlException ex)
            {

                blnReturn = false;

                throw ex;

            }

            catch (Exception ex)
            {

                blnReturn = false;

                throw ex;

            }

            return blnReturn;

        }
        #endregion Delete By FKCompany

        #endregion DeleteBy FK

    }
}
