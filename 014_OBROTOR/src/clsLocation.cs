/*
 * Business layer for location rows. Each public method builds a fresh DORVAVO.clsDALLocation,
 * forwards the call and returns the data layer's boolean result, so no state is kept between
 * calls. Inserts and updates run clsLocationValidate.ValidateLocation first and reach the data
 * layer only when it returns true. SaveRow picks update or insert from the row's key. Each write
 * has an overload that takes a connection and transaction by ref and passes them down unchanged,
 * leaving commit or rollback to the caller. InsertNoneRow writes a per-company placeholder without
 * validation, and the static GetLocationPKFromWPK maps a WPK value to the local key.
 */
using System;
using System.Collections.Generic;
using DORVAVO;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so every method is independent and an instance can be created per use, as
    /// GetLocationPKFromWPK does.
    /// </summary>
    public class clsLocation
    {
        /// <summary>
        /// Gives a row known values: zero for the company, WPK and portal status columns, empty
        /// text for the name, short code and GL code columns, and false for blnModifiable.
        /// lngPKLocation is not set here, so SaveRow's choice between insert and update depends on
        /// whatever value the caller or the table left in that column.
        /// </summary>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstLocation.tblLocationRow rdrLocation)
        {
            bool blnRetVal = true;
            // The row is passed by ref, but only its columns change; the reference itself is never
            // replaced.
            try
            {
                rdrLocation.lngFKCompany = 0;
                rdrLocation.blnModifiable = false;
                rdrLocation.strLocationName = "";
                rdrLocation.strShortCode = "";
                rdrLocation.strLocationGLCode = "";
                rdrLocation.lngWPKLocation = 0;
                rdrLocation.lngenmPortalStatus = 0;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Fills rdtLocation with the row whose key is vintPK by calling the data layer's
        /// SelectRow, and returns that call's true or false unchanged.
        /// </summary>
        public bool GetLocationRow(int vintPK, ref DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable rdtLocation)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.SelectRow(vintPK, ref rdtLocation);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Loads every location row into rdtLocation through SelectRows; no filter is applied at
        /// this level.
        /// </summary>
        public bool GetLocationRows(ref DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable rdtLocation)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.SelectRows(ref rdtLocation);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes by key with no validation at this level; the outcome is whatever DeleteRow
        /// reports.
        /// </summary>
        public bool DeleteLocationRow(int vintPK)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Deletes all location rows through DeleteRows, with no filter or confirmation step here.
        /// </summary>
        public bool DeleteLocationRows()
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Validation runs before any database call. If ValidateLocation returns false, the insert
        /// is skipped, false is returned and rintPKRowJustInserted keeps the value the caller
        /// passed. rlsBLLMessage goes to the validator by ref, so the caller reads any messages
        /// from the same list.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            clsLocationValidate clsValidate = new clsLocationValidate();
            try
            {
                if (clsValidate.ValidateLocation(vdrLocation, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is handed to the data layer by ref; the caller reads
                    // the new key from it after a successful insert.
                    blnRetVal = clsLocation.InsertRow(vdrLocation, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Same flow as the plain InsertRow, except that the caller's connection and transaction go
        /// to the data layer unchanged. This method neither commits nor rolls back, so both steps
        /// stay with the caller.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            clsLocationValidate clsValidate = new clsLocationValidate();
            try
            {
                if (clsValidate.ValidateLocation(vdrLocation, ref rlsBLLMessage))
                {
                    blnRetVal = clsLocation.InsertRow(vdrLocation, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Validates and then updates through the data layer; when validation fails, no update is
        /// sent and false is returned.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLocation.tblLocationRow vdrLocation, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            clsLocationValidate clsValidate = new clsLocationValidate();
            try
            {
                if (clsValidate.ValidateLocation(vdrLocation, ref rlsBLLMessage))
                {
                    blnRetVal = clsLocation.UpdateRow(vdrLocation);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Transactional update with the same validation. The connection and transaction are only
        /// passed through; commit or rollback is left to the caller.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstLocation.tblLocationRow vdrLocation, ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            clsLocationValidate clsValidate = new clsLocationValidate();
            try
            {
                if (clsValidate.ValidateLocation(vdrLocation, ref rlsBLLMessage))
                {
                    blnRetVal = clsLocation.UpdateRow(vdrLocation, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Chooses the write from lngPKLocation: a key above 0 goes to UpdateRow, and 0 or a
        /// negative key goes to InsertRow. For example, a row with key 57 is updated and
        /// rintPKRowJustInserted is not touched. A row with key 0 is inserted and its new key comes
        /// back in rintPKRowJustInserted. Both branches validate first.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            try
            {
                if (vdrLocation.lngPKLocation > 0)
                {
                    blnRetVal = UpdateRow(vdrLocation, ref rlsBLLMessage);
                }
                else
                {
                    blnRetVal = InsertRow(vdrLocation, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Transactional SaveRow with the same key rule. It calls the transactional UpdateRow or
        /// InsertRow, so both branches share the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            try
            {
                if (vdrLocation.lngPKLocation > 0)
                {
                    blnRetVal = UpdateRow(vdrLocation, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = InsertRow(vdrLocation, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Loads into rdtLocation the locations whose company key equals vintFK, using
        /// SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable rdtLocation)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.SelectByFKCompany(vintFK, ref rdtLocation);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Filters by the portal status value venm; the integer goes to the data layer as given,
        /// with no range check here.
        /// </summary>
        public bool GetRowsByEnumPortalStatus(int venm, ref DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable rdtLocation)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.SelectByEnumPortalStatus(venm, ref rdtLocation);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Looks up rows by WPK value; GetLocationPKFromWPK builds its result on this method.
        /// </summary>
        public bool GetRowsByWPKLocation(int vlngWPK, ref DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable rdtLocation)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.SelectByWPKLocation(vlngWPK, ref rdtLocation);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Removes all locations of the given company in one data-layer call, with no validation.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Writes a placeholder row named "(None)" for the company without calling
        /// ValidateLocation, so rlsBLLMessage is not used. The row comes from NewRow on a local
        /// table and is never added to that table. Only the company key and the name are set here,
        /// and SetRowDefaults is not called.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable dtLocation = new DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable();
            DORVAVO.Datasets.Standard.dstLocation.tblLocationRow drLocation;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                drLocation = (DORVAVO.Datasets.Standard.dstLocation.tblLocationRow)dtLocation.NewRow();
                drLocation.lngFKCompany = vintFKCompany;
                drLocation.strLocationName = "(None)";
                // As with InsertRow, the new key comes back through rintPKRowJustInserted.
                blnRetVal = clsLocation.InsertRow(drLocation, ref rintPKRowJustInserted);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Transactional InsertNoneRow: it writes the same placeholder row using the caller's
        /// connection and transaction.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable dtLocation = new DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable();
            DORVAVO.Datasets.Standard.dstLocation.tblLocationRow drLocation;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                drLocation = (DORVAVO.Datasets.Standard.dstLocation.tblLocationRow)dtLocation.NewRow();
                drLocation.lngFKCompany = vintFKCompany;
                drLocation.strLocationName = "(None)";
                blnRetVal = clsLocation.InsertRow(drLocation, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Reads the company's placeholder row through SelectNoneByFKCompany; the data layer
        /// decides how that row is matched.
        /// </summary>
        public bool GetNoneByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable rdtLocation)
        {
            bool blnRetVal = true;
            DORVAVO.clsDALLocation clsLocation = new DORVAVO.clsDALLocation();
            try
            {
                blnRetVal = clsLocation.SelectNoneByFKCompany(vintFK, ref rdtLocation);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRetVal = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Static, so it creates its own clsLocation to run the lookup. It returns 0 when
        /// GetRowsByWPKLocation reports false. When the lookup reports true, it relies on the table
        /// holding at least one row and takes the key of row 0; if several rows match, only the
        /// first counts.
        /// </summary>
        public static int GetLocationPKFromWPK(int lngWPKLocation)
        {
            int lngRetVal = 0;
            DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable dtLocation = new DORVAVO.Datasets.Standard.dstLocation.tblLocationDataTable();
            clsLocation clsLocations = new clsLocation();
            try
            {
                if(clsLocations.GetRowsByWPKLocation(lngWPKLocation, ref dtLocation))
                {
                    lngRetVal = dtLocation[0].lngPKLocation;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return lngRetVal;
        }

    }

}
