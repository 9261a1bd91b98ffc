/*
 * Business-layer wrapper over clsDALPlannedPeriod for planned period rows: each method creates a
 * new DAL object, forwards its arguments and returns the DAL's bool. InsertRow and UpdateRow first
 * run clsPlannedPeriodValidate and reach the DAL only if it returns true, while SaveRow picks
 * update or insert from the primary key and calls the DAL directly. Overloads taking a
 * SqlConnection and SqlTransaction by ref hand them on unchanged; nothing here opens, commits or
 * closes them, so the caller decides how they end. Exceptions from either catch branch are
 * rethrown to the caller.
 */
using System;
using System.Collections.Generic;

using DORVAVO.Lists.Table;
using DORVAVO;

using DORVAVO.Datasets.Standard;

using System.Data.SqlClient;


using GalneRen.Generic.Constants;
using GalneRen.Generic;

namespace BRASAVEL
{
    public class clsPlannedPeriod
    {
        /// <summary>
        /// Gets the row for vintPK through the DAL; the table is passed by ref, so the DAL may fill
        /// or replace the caller's instance.
        /// </summary>
        public bool GetPlannedPeriodRow(int vintPK, ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
        {
            bool blnReturnValue = true;
            // A fresh DAL object per call, so no state is shared between methods of this class.
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                // SelectRow's bool is returned as is; this layer adds no check that a row was
                // found.
                blnReturnValue = objDALPlannedPeriod.SelectRow(vintPK, ref rdtPlannedPeriod);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Loads whatever SelectRows returns into rdtPlannedPeriod, with no filter added by this
        /// layer.
        /// </summary>
        public bool GetPlannedPeriodRows(ref dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
        {
            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnReturnValue = objDALPlannedPeriod.SelectRows(ref rdtPlannedPeriod);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Deletes by primary key through the DAL with no validation step; the bool is whatever
        /// DeleteRow reports.
        /// </summary>
        public bool DeletePlannedPeriodRow(int vintPK)
        {
            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnReturnValue = objDALPlannedPeriod.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Calls DeleteRows with no key or filter argument, and this layer makes no check before
        /// it.
        /// </summary>
        public bool DeletePlannedPeriodRows()
        {
            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnReturnValue = objDALPlannedPeriod.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }


        /// <summary>
        /// rlsBLLMessage collects the validator's messages; rintPKRowJustInserted reaches the DAL
        /// only when validation passes, so on failure it keeps the caller's value.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objClsPlannedPeriodValidate = new clsPlannedPeriodValidate();


            try
            {

                // Validation gates the write: a false result returns false with no DAL call, and
                // the reasons are in rlsBLLMessage.
                if (objClsPlannedPeriodValidate.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) == false)
                {
                    blnReturnValue = false;
                }
                else
                {
                    blnReturnValue = objDALPlannedPeriod.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                // Rethrown, so the false set just above never reaches the caller, who sees either
                // the exception or the validation or DAL result.
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;

        }

        /// <summary>
        /// Same validation gate as the overload above, with rcnn and rtrn passed by ref to the DAL
        /// insert.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objClsPlannedPeriodValidate = new clsPlannedPeriodValidate();


            try
            {

                if (objClsPlannedPeriodValidate.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) == false)
                {
                    blnReturnValue = false;
                }
                else
                {
                    // Nothing here commits or rolls back after a false result, so handling rtrn is
                    // left to the caller.
                    blnReturnValue = objDALPlannedPeriod.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;

        }

        /// <summary>
        /// Validates, then updates through the DAL with only the row; on validation failure the DAL
        /// is not called.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objClsPlannedPeriodValidate = new clsPlannedPeriodValidate();


            try
            {

                if (objClsPlannedPeriodValidate.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) == false)
                {
                    blnReturnValue = false;
                }
                else
                {
                    blnReturnValue = objDALPlannedPeriod.UpdateRow(vdrPlannedPeriod);
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;

        }
        /// <summary>
        /// Transactional form of UpdateRow: the same validation gate, with rcnn and rtrn handed to
        /// the DAL update.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objClsPlannedPeriodValidate = new clsPlannedPeriodValidate();


            try
            {

                if (objClsPlannedPeriodValidate.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) == false)
                {
                    blnReturnValue = false;
                }
                else
                {
                    blnReturnValue = objDALPlannedPeriod.UpdateRow(vdrPlannedPeriod, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;

        }


        /// <summary>
        /// Chooses insert or update from the row's key and goes straight to the DAL, with no
        /// clsPlannedPeriodValidate step in between.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();


            try
            {
                // Example: lngPKPlannedPeriod 12 updates that row, while 0 or any negative key
                // inserts; rintPKRowJustInserted is handed to the DAL only on the insert path.
                if (vdrPlannedPeriod.lngPKPlannedPeriod > 0)
                {
                    blnReturnValue = objDALPlannedPeriod.UpdateRow(vdrPlannedPeriod);
                }
                else
                {
                    blnReturnValue = objDALPlannedPeriod.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;

        }

        /// <summary>
        /// Transactional form of SaveRow: the same key test, with rcnn and rtrn passed to whichever
        /// DAL call runs.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();


            try
            {
                if (vdrPlannedPeriod.lngPKPlannedPeriod > 0)
                {
                    blnReturnValue = objDALPlannedPeriod.UpdateRow(vdrPlannedPeriod, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = objDALPlannedPeriod.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;

        }

        /// <summary>
        /// Fills rdtPlannedPeriod with the rows SelectByFKPlannedResource returns for foreign key
        /// vintFK.
        /// </summary>
        public bool GetRowsByFKPlannedResource(int vintFK, ref DORVAVO.Datasets.Standard.dstPlannedPeriod.tblPlannedPeriodDataTable rdtPlannedPeriod)
        {

            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnReturnValue = objDALPlannedPeriod.SelectByFKPlannedResource(vintFK, ref rdtPlannedPeriod);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;

        }

        /// <summary>
        /// Deletes through DeleteByFKPlannedResource for vintFK; this method takes no connection or
        /// transaction argument.
        /// </summary>
        public bool DeleteRowsByFKPlannedResource(int vintFK)
        {
            bool blnReturnValue = true;
            clsDALPlannedPeriod objDALPlannedPeriod = new clsDALPlannedPeriod();

            try
            {
                blnReturnValue = objDALPlannedPeriod.DeleteByFKPlannedResource(vintFK);
            }
            catch (SqlException ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }

}
