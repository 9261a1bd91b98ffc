/*
 * Business methods for tblReportDeptDivLoc rows. Each method creates a clsDALReportDeptDivLoc,
 * forwards the call, returns that call's bool and rethrows any exception. InsertRow and UpdateRow
 * first run clsReportDeptDivLocValidate and skip the database write when it fails. SaveRow picks
 * update or insert from the row's key and does not validate. Overloads taking a SqlConnection and
 * SqlTransaction hand them to the data-access call so the write joins a transaction the caller
 * opened, leaving commit and rollback to the caller. Rows can also be read or deleted through the
 * FKReport and FKCompany lookups.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets;
using QUAVOLIX.Datasets.Standard.dstReportDeptDivLocTableAdapters;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsReportDeptDivLoc
    {
        /// <summary>
        /// Returns SelectRow's flag after it fills rdtReportDeptDivLoc for key vintPK.
        /// </summary>
        public bool GetReportDeptDivLocRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
            try
            {
                success = clsDALReportDeptDivLoc.SelectRow(vintPK, ref rdtReportDeptDivLoc);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Passes no key or filter, so the caller's table receives what SelectRows returns.
        /// </summary>
        public bool GetReportDeptDivLocRows(ref QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
            try
            {
                success = clsDALReportDeptDivLoc.SelectRows(ref rdtReportDeptDivLoc);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// No validation runs before the delete. The result is DeleteRow's flag for vintPK.
        /// </summary>
        public bool DeleteReportDeptDivLocRow(int vintPK)
        {

            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {
                success = clsDALReportDeptDivLoc.DeleteRow(vintPK);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Calls DeleteRows with no key or filter, so its scope is whatever that data-access method
        /// covers.
        /// </summary>
        public bool DeleteReportDeptDivLocRows()
        {

            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {
                success = clsDALReportDeptDivLoc.DeleteRows();
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Validation runs first and receives rlsBLLMessage by ref. Only a row that passes reaches
        /// the data-access insert, which also receives rintPKRowJustInserted by ref.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
            clsReportDeptDivLocValidate clsReportDeptDivLocValidate = new clsReportDeptDivLocValidate();

            try
            {
                if (clsReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc, ref rlsBLLMessage))
                {
                    success = clsDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc, ref rintPKRowJustInserted);
                }
                else 
                {
                    // A rejected row never touches the database. rintPKRowJustInserted keeps the
                    // value the caller passed in, so callers should check the returned flag before
                    // using it.
                    success = false;
                }
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }
            return success;
        }

        /// <summary>
        /// Takes the caller's open connection and transaction and passes them to the data-access
        /// insert, so this write can be committed or rolled back together with the caller's other
        /// work. This method never commits or rolls back itself.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
            clsReportDeptDivLocValidate clsReportDeptDivLocValidate = new clsReportDeptDivLocValidate();

            try
            {
                if (clsReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc, ref rlsBLLMessage))
                {
                    success = clsDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }
            return success;
        }

        /// <summary>
        /// Validates the row, then updates it. A row failing validation is not written, and the
        /// method returns false.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
            clsReportDeptDivLocValidate clsReportDeptDivLocValidate = new clsReportDeptDivLocValidate();

            try
            {
                if (clsReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc,ref rlsBLLMessage))
                {
                    success = clsDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc);
                }
                else 
                {
                    success = false;
                }
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }


        /// <summary>
        /// Same validation gate as the other UpdateRow, but the update runs on the caller's
        /// connection and transaction, and the caller decides whether to commit.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
            clsReportDeptDivLocValidate clsReportDeptDivLocValidate = new clsReportDeptDivLocValidate();

            try
            {
                if (clsReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc, ref rlsBLLMessage))
                {
                    success = clsDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Goes straight to the data-access layer without running clsReportDeptDivLocValidate.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {
                // A key above 0 marks an existing row. For example, lngPKReportDeptDivLoc = 7
                // updates row 7, while a new row with key 0 is inserted, with
                // rintPKRowJustInserted passed along.
                if (vdrReportDeptDivLoc.lngPKReportDeptDivLoc > 0)
                {
                    success = clsDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc);
                }
                else
                {
                    success = clsDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }
            return success;
        }

        /// <summary>
        /// Transactional form of SaveRow. The same key test picks update or insert, and both run on
        /// the caller's connection and transaction without validation.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {
                if (vdrReportDeptDivLoc.lngPKReportDeptDivLoc > 0)
                {
                    success = clsDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc, ref rcnn, ref rtrn);
                }
                else
                {
                    success = clsDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }
            return success;
        }

        /// <summary>
        /// Fills the caller's table through SelectByFKReport for vintFK and returns that call's
        /// flag.
        /// </summary>
        public bool GetRowsByFKReport(int vintFK, ref QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
            try
            {
                success = clsDALReportDeptDivLoc.SelectByFKReport(vintFK, ref rdtReportDeptDivLoc);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Like GetRowsByFKReport, but the lookup goes through SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref QUAVOLIX.Datasets.Standard.dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
        {
            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
            try
            {
                success = clsDALReportDeptDivLoc.SelectByFKCompany(vintFK, ref rdtReportDeptDivLoc);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Deletes through DeleteByFKReport with vintFK, with no validation and no caller
        /// transaction.
        /// </summary>
        public bool DeleteRowsByFKReport(int vintFK)
        {

            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {
                success = clsDALReportDeptDivLoc.DeleteByFKReport(vintFK);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }

        /// <summary>
        /// Deletes through DeleteByFKCompany with vintFK. Like the other deletes, it has no
        /// validation step and no connection parameter.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {

            bool success = true;
            clsDALReportDeptDivLoc clsDALReportDeptDivLoc = new clsDALReportDeptDivLoc();

            try
            {
                success = clsDALReportDeptDivLoc.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sqlerr)
            {
                success = false;
                throw sqlerr;
            }
            catch (Exception err)
            {
                success = false;
                throw err;
            }

            return success;
        }
    }
}
