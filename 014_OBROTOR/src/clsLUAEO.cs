/*
 * Business layer for the AEO lookup table. Each public method creates a fresh clsDALLUAEO, and
 * each write also creates a clsLUAEOValidate, so no state survives between calls. Reads fill a
 * typed data table that the caller passes by ref. Inserts and updates run validation first and
 * reach the database only when it passes, and any messages go into the caller's list. SaveRow
 * picks insert or update from the primary key, and each write has an overload that threads the
 * caller's open connection and transaction through to the DAL.
 */
using GalneRen.Payroll.Enums;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
namespace BRASAVEL
{
    public class clsLUAEO
    {
        /// <summary>
        /// Fills rdtLUAEO through the DAL's description query for vstrDescription and passes the
        /// DAL's bool back unchanged.
        /// </summary>
        public bool GetLUAEOWherestrDescriptionStartswithRows(string vstrDescription, ref dstLUAEO.tblLUAEODataTable rdtLUAEO)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
    
            try
            {
                // Populate supplied dataset with all rows from database
                blnSuccess = conDALLUAEO.SelectLUAEOWherestrDescriptionStartswith(vstrDescription, ref rdtLUAEO);
            }
            catch (SqlException ex)
            {
                // Errors propagate to the caller as exceptions instead of turning into a false
                // return, so callers must handle both a false result and a thrown error; every
                // method in this class follows this pattern.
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
        /// Maps a lookup row's primary key to its AEO enum. It loads that single row through
        /// GetLUAEORow on a separate clsLUAEO instance and casts the row's lngenmAEO column.
        /// </summary>
        public GalneRen.Payroll.Enums.AEO GetEnumFromPK(int lngPKLUAEO)
        {
            dstLUAEO.tblLUAEODataTable dtLUAEO = new dstLUAEO.tblLUAEODataTable();
            clsLUAEO cLUAEO = new clsLUAEO();

            // The result stays 0 when GetLUAEORow returns false. For example, a failed load for PK
            // 42 returns (AEO)0 rather than an error.
            AEO ret = 0;
            try
            {
                if (cLUAEO.GetLUAEORow(lngPKLUAEO, ref dtLUAEO))
                {
                    // Reads only the first row, relying on a true result from GetLUAEORow meaning
                    // at least one row was loaded.
                    ret = (AEO)dtLUAEO[0].lngenmAEO;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return ret;
        }

        /// <summary>
        /// Writes starting values into a row: zero for sort order, the issuing body key and the AEO
        /// enum, an empty description, and false for blnCFDeficit. The primary key is not set here,
        /// so SaveRow's insert-or-update choice still depends on what lngPKLUAEO holds.
        /// </summary>
        public bool SetRowDefaults(ref dstLUAEO.tblLUAEORow rdrLUAEO)
        {
            bool blnSuccess = true;
    
            // Insert default values here
            try
            {
                rdrLUAEO.lngSortOrder = 0;
                rdrLUAEO.lngFKLUAEOIssuingBody = 0;
                rdrLUAEO.strDescription = "";
                rdrLUAEO.blnCFDeficit = false;
                rdrLUAEO.lngenmAEO = 0;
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
        /// Loads the row for primary key vintPK into rdtLUAEO. GetEnumFromPK uses this method's
        /// result to decide whether row 0 can be read.
        /// </summary>
        public bool GetLUAEORow(int vintPK, ref dstLUAEO.tblLUAEODataTable rdtLUAEO)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
    
            try
            {
                // Populate supplied dataset with all rows from database
                blnSuccess = conDALLUAEO.SelectRow(vintPK, ref rdtLUAEO);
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
        /// Loads every row of the lookup table into rdtLUAEO and returns the DAL's success flag as
        /// is.
        /// </summary>
        public bool GetLUAEORows(ref dstLUAEO.tblLUAEODataTable rdtLUAEO)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
    
            try
            {
                // Populate supplied dataset with all rows from database
                blnSuccess = conDALLUAEO.SelectRows(ref rdtLUAEO);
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
        /// Deletes the single row keyed by vintPK; no validation runs before the delete.
        /// </summary>
        public bool DeleteLUAEORow(int vintPK)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
    
            try
            {
                // Delete row based on supplied PK
                blnSuccess = conDALLUAEO.DeleteRow(vintPK);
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
        /// Calls the DAL's DeleteRows, which takes no filter argument, and returns its bool.
        /// </summary>
        public bool DeleteLUAEORows()
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
    
            try
            {
                // Delete all rows based on supplied data
                blnSuccess = conDALLUAEO.DeleteRows();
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
        /// Validates the row first and reaches the database only if ValidateLUAEO returns true. The
        /// new key comes back from the DAL through rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL and BLL Validation
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
            clsLUAEOValidate conLUAEOValidate = new clsLUAEOValidate();
    
            try
            {
                // Run BLL validation
                if (conLUAEOValidate.ValidateLUAEO(vdrLUAEO, ref rlsBLLMessage))
                {
                    // Data ok, proceed with insert
                    blnSuccess = conDALLUAEO.InsertRow(vdrLUAEO, ref rintPKRowJustInserted);
                }
                else
                {
                    // On a failed validation no DAL call is made: rintPKRowJustInserted keeps the
                    // value the caller passed in, and the reasons are left in rlsBLLMessage.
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
        /// Works like the other InsertRow, but passes the caller's connection and transaction to
        /// the DAL so the insert joins the caller's unit of work. This method neither commits nor
        /// rolls back.
        /// </summary>
        public bool InsertRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL and BLL Validation
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
            clsLUAEOValidate conLUAEOValidate = new clsLUAEOValidate();
    
            try
            {
                // Run BLL validation
                if (conLUAEOValidate.ValidateLUAEO(vdrLUAEO, ref rlsBLLMessage))
                {
                    // Data ok, proceed with insert
                    blnSuccess = conDALLUAEO.InsertRow(vdrLUAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates, then updates through the DAL. Unlike InsertRow there is no key output,
        /// because the row already carries its key.
        /// </summary>
        public bool UpdateRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL and BLL Validation
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
            clsLUAEOValidate blnLUAEOValidate = new clsLUAEOValidate();
    
            try
            {
                // Run BLL validation
                if (blnLUAEOValidate.ValidateLUAEO(vdrLUAEO, ref rlsBLLMessage))
                {
                    // Data ok, proceed with update
                    blnSuccess = conDALLUAEO.UpdateRow(vdrLUAEO);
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
        /// Transactional form of UpdateRow: validation is the same, and the update runs on the
        /// caller's connection and transaction, leaving commit or rollback to the caller.
        /// </summary>
        public bool UpdateRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL and BLL Validation
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
            clsLUAEOValidate blnLUAEOValidate = new clsLUAEOValidate();
    
            try
            {
                // Run BLL validation
                if (blnLUAEOValidate.ValidateLUAEO(vdrLUAEO, ref rlsBLLMessage))
                {
                    // Data ok, proceed with update
                    blnSuccess = conDALLUAEO.UpdateRow(vdrLUAEO, ref rcnn, ref rtrn);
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
        /// Only the primary key is tested here; the row state is never read.
        /// </summary>
        public bool SaveRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
    
            // Insert/Update depending on status of supplied PK and RowState
            try
            {
                // Any key above zero means update, so lngPKLUAEO 7 goes to UpdateRow, while 0 or a
                // negative key goes to InsertRow. rintPKRowJustInserted is written only on the
                // insert path.
                if (vdrLUAEO.lngPKLUAEO > 0)
                {
                    // We have a Valid PK
                    blnSuccess = this.UpdateRow(vdrLUAEO, ref rlsBLLMessage);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrLUAEO, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// Makes the same key test as the SaveRow above and passes the caller's connection and
        /// transaction to whichever overload runs, so both paths share the caller's transaction.
        /// </summary>
        public bool SaveRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
    
            // Insert/Update depending on status of supplied PK and RowState
            try
            {
                if (vdrLUAEO.lngPKLUAEO > 0)
                {
                    // We have a Valid PK
                    blnSuccess = this.UpdateRow(vdrLUAEO, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = this.InsertRow(vdrLUAEO, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// Fills rdtLUAEO through the DAL's SelectByFKLUAEOIssuingBody for the issuing body key
        /// vintFK and passes the bool back unchanged.
        /// </summary>
        public bool GetRowsByFKLUAEOIssuingBody(int vintFK, ref dstLUAEO.tblLUAEODataTable rdtLUAEO)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
    
            try
            {
                // Populate supplied dataset with row from database
                blnSuccess = conDALLUAEO.SelectByFKLUAEOIssuingBody(vintFK, ref rdtLUAEO);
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
        /// Takes the AEO enum value as a plain int, so callers cast, for example (int)someAEO,
        /// before calling. GetEnumFromPK does the reverse lookup from a key to the enum.
        /// </summary>
        public bool GetRowsByEnumAEO(int venm, ref dstLUAEO.tblLUAEODataTable rdtLUAEO)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
    
            try
            {
                // Populate supplied dataset with row from database
                blnSuccess = conDALLUAEO.SelectByEnumAEO(venm, ref rdtLUAEO);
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
        /// Deletes through the DAL by the issuing body key vintFK, with no validation first. It is
        /// the write counterpart of GetRowsByFKLUAEOIssuingBody.
        /// </summary>
        public bool DeleteRowsByFKLUAEOIssuingBody(int vintFK)
        {
            bool blnSuccess = true;
    
            // Instantiate DAL
            clsDALLUAEO conDALLUAEO = new clsDALLUAEO();
    
            try
            {
                // Delete row based on supplied FK
                blnSuccess = conDALLUAEO.DeleteByFKLUAEOIssuingBody(vintFK);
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
