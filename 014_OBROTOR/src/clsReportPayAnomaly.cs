/*
 * Wraps DORVAVO.clsDALReportPayAnomaly for report pay anomaly rows. Each method creates its own
 * DAL object, forwards the call, returns the DAL's Boolean and rethrows any exception. InsertRow
 * and UpdateRow first run clsReportPayAnomalyValidate, which can add to the caller's message list,
 * and skip the database when validation fails. SaveRow picks update or insert from the row's key
 * and calls the DAL directly. Overloads that take a SqlConnection and SqlTransaction by ref pass
 * them through, so several writes can share one transaction that the caller owns.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using GalneRen;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields. Every method builds its own DAL and validator objects, so nothing carries
    /// over from one call to the next.
    /// </summary>
    public class clsReportPayAnomaly
    {
        // select row
        public Boolean GetReportPayAnomalyRow(int vintPK, ref DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
            Boolean pblnStatus = true;
            // The select fills the caller's data table in place through the ref parameter, and the
            // DAL's Boolean becomes this method's result.
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();

            try
            {
                // This layer adds no check for an empty result. Whatever the DAL does when no row
                // matches vintPK is what the caller sees.
                pblnStatus = dalReportPayAnomaly.SelectRow(vintPK, ref rdtReportPayAnomaly);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                // The exception is rethrown after the flag is set, so callers get the exception,
                // not a false return. A false result comes from the DAL or, in the insert and
                // update methods, from validation.
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // select rows
        public Boolean GetReportPayAnomalyRows(ref DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();

            try
            {
                // Loads rows into the caller's table with no filter argument. GetRowsByFKUser is
                // the form filtered by user key.
                pblnStatus = dalReportPayAnomaly.SelectRows(ref rdtReportPayAnomaly);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // delete row
        public Boolean DeleteReportPayAnomalyRow(int vintPK)
        {
            Boolean pblnStatus = true;
            // Deletes by key with no validation step and no message list, and passes the DAL's
            // Boolean back unchanged.
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();

            try
            {
                // delete
                pblnStatus = dalReportPayAnomaly.DeleteRow(vintPK);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // delete rows
        public Boolean DeleteReportPayAnomalyRows()
        {
            Boolean pblnStatus = true;
            // DeleteRows takes no key or filter argument. It also takes no connection or
            // transaction, so it cannot join a transaction the caller has open.
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();

            try
            {
                // delete
                pblnStatus = dalReportPayAnomaly.DeleteRows();
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // insert row
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();
            DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow drReportPayAnomaly;
            // The validator gets the ref message list, so any messages it adds reach the caller
            // even when this method returns false.
            clsReportPayAnomalyValidate bllReportPayAnomalyValidate = new clsReportPayAnomalyValidate();

            try
            {
                // validate row
                drReportPayAnomaly = vdrReportPayAnomaly;
                // Validation gates the write. On failure the DAL is never called, and
                // rintPKRowJustInserted keeps whatever value the caller passed in.
                if (bllReportPayAnomalyValidate.ValidateReportPayAnomaly(drReportPayAnomaly, ref rlsBLLMessage))
                {
                    // The local and the argument refer to the same row object, so the DAL receives
                    // the very row the validator just checked.
                    drReportPayAnomaly = vdrReportPayAnomaly;
                    // rintPKRowJustInserted goes to the DAL by ref. That is the only place in this
                    // method where the new row's key can be written back to the caller.
                    pblnStatus = dalReportPayAnomaly.InsertRow(drReportPayAnomaly, ref rintPKRowJustInserted);
                }
                else
                {
                    pblnStatus = false;
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // insert row with connection and trans
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();
            DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow drReportPayAnomaly;
            clsReportPayAnomalyValidate bllReportPayAnomalyValidate = new clsReportPayAnomalyValidate();

            try
            {
                // validate row
                drReportPayAnomaly = vdrReportPayAnomaly;
                if (bllReportPayAnomalyValidate.ValidateReportPayAnomaly(drReportPayAnomaly, ref rlsBLLMessage))
                {
                    drReportPayAnomaly = vdrReportPayAnomaly;
                    // Same flow as the first InsertRow, but the caller's connection and
                    // transaction go to the DAL by ref. This class never opens, commits or rolls
                    // them back, so the caller decides whether the insert is kept.
                    pblnStatus = dalReportPayAnomaly.InsertRow(drReportPayAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A validation failure returns false without touching the transaction, so
                    // rollback or commit stays with the caller.
                    pblnStatus = false;
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // update row
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();
            DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow drReportPayAnomaly;
            clsReportPayAnomalyValidate bllReportPayAnomalyValidate = new clsReportPayAnomalyValidate();

            try
            {
                // validate row
                drReportPayAnomaly = vdrReportPayAnomaly;
                // Updates run through the same validator as inserts, so a rule added to
                // clsReportPayAnomalyValidate applies to both paths.
                if (bllReportPayAnomalyValidate.ValidateReportPayAnomaly(drReportPayAnomaly, ref rlsBLLMessage))
                {
                    drReportPayAnomaly = vdrReportPayAnomaly;
                    // Only the row is passed, so the record to change has to be identified from
                    // the row's own contents.
                    pblnStatus = dalReportPayAnomaly.UpdateRow(drReportPayAnomaly);
                }
                else
                {
                    pblnStatus = false;
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // update row with connection and trans
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();
            DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow drReportPayAnomaly;
            clsReportPayAnomalyValidate bllReportPayAnomalyValidate = new clsReportPayAnomalyValidate();

            try
            {
                // validate row
                drReportPayAnomaly = vdrReportPayAnomaly;
                if (bllReportPayAnomalyValidate.ValidateReportPayAnomaly(drReportPayAnomaly, ref rlsBLLMessage))
                {
                    drReportPayAnomaly = vdrReportPayAnomaly;
                    // The transaction form of the update. When validation fails, nothing is sent
                    // over rcnn.
                    pblnStatus = dalReportPayAnomaly.UpdateRow(drReportPayAnomaly, ref rcnn, ref rtrn);
                }
                else
                {
                    pblnStatus = false;
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // save row
        public Boolean SaveRow(DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();
            DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow drReportPayAnomaly;

            try
            {
                // The key picks the action: a key of 42 leads to UpdateRow, while 0 or a negative
                // value such as -1 leads to InsertRow. Unlike InsertRow and UpdateRow above, this
                // path does not run the validator, so rlsBLLMessage comes back as it was passed
                // in.
                if (vdrReportPayAnomaly.lngPKReportPayAnomaly > 0)
                {
                    // update
                    drReportPayAnomaly = vdrReportPayAnomaly;
                    pblnStatus = dalReportPayAnomaly.UpdateRow(drReportPayAnomaly);
                }
                else
                {
                    // insert
                    drReportPayAnomaly = vdrReportPayAnomaly;
                    // Only this insert branch can set rintPKRowJustInserted. On the update branch
                    // it keeps the caller's value.
                    pblnStatus = dalReportPayAnomaly.InsertRow(drReportPayAnomaly, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // save row with connection and trans
        public Boolean SaveRow(DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();
            DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyRow drReportPayAnomaly;

            try
            {
                // Same key test as the SaveRow above. Both branches share the caller's connection
                // and transaction, so the save commits or rolls back together with the caller's
                // other writes.
                if (vdrReportPayAnomaly.lngPKReportPayAnomaly > 0)
                {
                    // update
                    drReportPayAnomaly = vdrReportPayAnomaly;
                    pblnStatus = dalReportPayAnomaly.UpdateRow(drReportPayAnomaly, ref rcnn, ref rtrn);
                }
                else
                {
                    // insert
                    drReportPayAnomaly = vdrReportPayAnomaly;
                    pblnStatus = dalReportPayAnomaly.InsertRow(drReportPayAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }





        // select row
        // by fkuser
        public Boolean GetRowsByFKUser(Int32 vintFK, ref DORVAVO.Datasets.Standard.dstReportPayAnomaly.tblReportPayAnomalyDataTable rdtReportPayAnomaly)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();

            try
            {
                // Fills the caller's table with the rows the DAL selects for the given user key.
                // vintFK is passed on with no range check, so 0 or a negative value reaches the
                // DAL as it is.
                pblnStatus = dalReportPayAnomaly.SelectByFKUser(vintFK, ref rdtReportPayAnomaly);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }

        // delete rows
        // by fkuser
        public Boolean DeleteRowsByFKUser(Int32 vintFK)
        {
            Boolean pblnStatus = true;
            DORVAVO.clsDALReportPayAnomaly dalReportPayAnomaly = new DORVAVO.clsDALReportPayAnomaly();

            try
            {
                // Removes the rows the DAL matches to the given user key, without validation and
                // outside any caller transaction.
                pblnStatus = dalReportPayAnomaly.DeleteByFKUser(vintFK);
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            return pblnStatus;
        }
    }
}
