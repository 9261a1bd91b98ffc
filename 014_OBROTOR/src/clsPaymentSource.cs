/*
 * Business layer for payment source rows, sitting between callers and clsDALPaymentSource. Most
 * methods create a new DAL object, forward one select, insert, update or delete, and return the
 * DAL's boolean, with exceptions rethrown to the caller. Inserts and updates of caller-built rows
 * first go through clsPaymentSourceValidate, and SaveRow chooses between them by the row's primary
 * key. InsertNoneRow, InsertRow, UpdateRow and SaveRow each have a second overload that passes the
 * caller's SqlConnection and SqlTransaction by ref down to the DAL, so several writes can run
 * inside one transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

using System.Security.Cryptography;
using System.Windows.Forms;


namespace OBROTOR
{
    public class clsPaymentSource
    {
        /// <summary>
        /// Inserts a row whose payment source text is "(None)" for the given company keys, skipping
        /// validation. rlsBLLMessage is neither read nor changed. rintPKRowJustInserted goes by ref
        /// straight to the DAL insert.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, int vintWPKCompany, ref int rintPKRowJustInserted, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
        {

            bool fblnInsert = true;
            // The typed table exists only to produce a row with the right schema. NewRow returns a
            // detached row, so the table stays empty and the row is never added to it.
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {

                drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();

                // vintWPKCompany is written to lngWFKCompany. Columns not set here keep the
                // defaults a new typed row starts with.
                drPaymentSource.lngFKCompany = vintFKCompany;
                drPaymentSource.lngWFKCompany = vintWPKCompany;
                drPaymentSource.strPaymentSource = "(None)";
                
                // The DAL's boolean becomes the result. If the DAL throws, the return below is
                // skipped.
                fblnInsert = (clsDALPaymentSource.InsertRow(drPaymentSource, ref rintPKRowJustInserted));
            }

            catch (SqlException errSQL)
            {
                // Both catch blocks clear the flag and then rethrow, so the false never reaches a
                // return. Callers get either the DAL's result or the exception. The same pattern
                // recurs in the methods below.
                fblnInsert = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnInsert = false;
                throw (errGEN);
            }
            return fblnInsert;
        }

        /// <summary>
        /// Same "(None)" insert as the overload above, but the DAL runs it on rcnn inside rtrn.
        /// This method neither commits nor rolls back, so that remains the caller's job.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, int vintWPKCompany, ref int rintPKRowJustInserted, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage,  ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool fblnInsert = true;
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drPaymentSource;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {

                drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPaymentSource.NewRow();

                drPaymentSource.lngFKCompany = vintFKCompany;
                drPaymentSource.lngWFKCompany = vintWPKCompany;
                drPaymentSource.strPaymentSource = "(None)";
                
                fblnInsert = (clsDALPaymentSource.InsertRow(drPaymentSource, ref rintPKRowJustInserted , ref rcnn, ref rtrn));
            }

            catch (SqlException errSQL)
            {
                fblnInsert = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnInsert = false;
                throw (errGEN);
            }
            return fblnInsert;
        }

        /// <summary>
        /// Looks up one row by primary key and copies its strPaymentSource into rstrPaymentSource.
        /// Success is judged by the number of rows returned, not by SelectRow's boolean. With no
        /// row, it returns false and leaves rstrPaymentSource unchanged. There is no try block
        /// here, so DAL exceptions propagate directly.
        /// </summary>
        public bool GetPaymentSourceFromPK(int vintPKPaymentSource, ref string rstrPaymentSource)
        {
            bool fblnGet = true;
            clsPaymentSource clsBLLPaymentSource = new clsPaymentSource();
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtblPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            clsDALPaymentSource.SelectRow(vintPKPaymentSource, ref dtblPaymentSource);

            if (dtblPaymentSource.Rows.Count > 0)
            {
                // If several rows come back, only the first one is read.
                dstPaymentSource.tblPaymentSourceRow drPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtblPaymentSource.Rows[0];
                rstrPaymentSource = drPaymentSource.strPaymentSource;
            }
            else
            {
                fblnGet = false;
            }
            
            return fblnGet;
        }

        /// <summary>
        /// Forwards the company key to SelectNoneByFKCompany. Matching rows land in the caller's
        /// table, and the DAL's boolean is returned.
        /// </summary>
        public bool GetNoneByFKCompany(int vintFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectNoneByFKCompany(vintFK, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }


        /// <summary>
        /// Passes the description and company key unchanged to the DAL query of the same name. The
        /// results fill the table the caller supplies by ref.
        /// </summary>
        public bool PaymentSourceByDescriptionAndCompany(string vstrDescription, int vlngFKCompany, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.PaymentSourceByDescriptionAndCompany(vstrDescription, vlngFKCompany, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }


        /// <summary>
        /// Forwards the company key to SelectPaymentSourceForNESTByCompany and returns its boolean.
        /// The caller's table receives the rows.
        /// </summary>
        public bool GetPaymentSourcesForNESTByCompany(int vlngFKCompany, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectPaymentSourceForNESTByCompany(vlngFKCompany, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }


        /// <summary>
        /// Forwards the employee key to SelectPaymentSourceByEmployee and returns its boolean,
        /// filling the caller's table.
        /// </summary>
        public bool GetPaymentSourceByEmployee(int vlngFKEmployee, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectPaymentSourceByEmployee(vlngFKEmployee, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }

        /// <summary>
        /// Maps a WPK value to the local primary key. Because the method is static, it builds its
        /// own clsPaymentSource to reach the instance lookup. When GetRowsByWPKPaymentSource
        /// returns true, the first row's lngPKPaymentSource is returned; otherwise the result stays
        /// 0. Example: if WPK 57 matches rows with keys 3 and 9 in that order, the result is 3.
        /// </summary>
        public static int GetPaymentSourcePKFromWPK(int lngWPKPaymentSource)
        {
            int lngPaymentSourcePK = 0;
            dstPaymentSource.tblPaymentSourceDataTable dtblPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            clsPaymentSource clsPaymentSource = new clsPaymentSource();

            try
            {
                if (clsPaymentSource.GetRowsByWPKPaymentSource(lngWPKPaymentSource, ref dtblPaymentSource))
                {
                    lngPaymentSourcePK = dtblPaymentSource[0].lngPKPaymentSource;
                }
            }
            catch (SqlException errSQL)
            {
                throw (errSQL);
            }
            catch (Exception errGen)
            {
                throw (errGen);
            }
            return lngPaymentSourcePK;
        }

        /// <summary>
        /// Overwrites the editable columns of an existing row in place with empty strings and
        /// zeros. lngPKPaymentSource is left untouched, so a reset row with a key above 0 is still
        /// routed to UpdateRow by SaveRow rather than inserted.
        /// </summary>
        public bool SetRowDefaults(ref dstPaymentSource.tblPaymentSourceRow rdrPaymentSource)
        {
            bool fblnSet = true;
            try
            {
                

                rdrPaymentSource.strPaymentSource = "";
                rdrPaymentSource.lngFKCompany = 0;
                rdrPaymentSource.strNESTPaymentSourceReference = "";
                rdrPaymentSource.lngWPKPaymentSource = 0;
                rdrPaymentSource.lngWFKCompany = 0;
                rdrPaymentSource.lngenmPortalStatus = 0;
            }
            catch (SqlException errSQL)
            {
                fblnSet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnSet = false;
                throw (errGEN);
            }
            return fblnSet;
        }

        /// <summary>
        /// Calls the same DAL SelectRow as GetPaymentSourceFromPK. Here, though, the DAL's boolean
        /// is the result and the whole table is handed back to the caller.
        /// </summary>
        public bool GetPaymentSourceRow(int vintPK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectRow(vintPK, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }

        /// <summary>
        /// Fills the caller's table from SelectRows. No key or company filter is applied at this
        /// layer.
        /// </summary>
        public bool GetPaymentSourceRows(ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectRows(ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }

        /// <summary>
        /// Deletes by primary key, with no validation and no message list. The DAL's boolean is
        /// returned.
        /// </summary>
        public bool DeletePaymentSourceRow(int vintPK)
        {
            bool fblnDelete = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnDelete = clsDALPaymentSource.DeleteRow(vintPK);
            }
            catch (SqlException errSQL)
            {
                fblnDelete = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnDelete = false;
                throw (errGEN);
            }
            return fblnDelete;
        }

        /// <summary>
        /// Passes no key or company to DeleteRows, so the delete's scope is decided entirely in the
        /// DAL.
        /// </summary>
        public bool DeletePaymentSourceRows()
        {
            bool fblnDelete = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnDelete = clsDALPaymentSource.DeleteRows();
            }
            catch (SqlException errSQL)
            {
                fblnDelete = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnDelete = false;
                throw (errGEN);
            }
            return fblnDelete;
        }

        /// <summary>
        /// Validation guards the write. If ValidatePaymentSource returns false, nothing reaches the
        /// DAL and the method returns false. The caller then reads rlsBLLMessage, which the
        /// validator received by ref. If validation passes, rintPKRowJustInserted goes by ref to
        /// the DAL insert.
        /// </summary>
        public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref int rintPKRowJustInserted, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
        {
            bool fblnInsert = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate clsValidate = new clsPaymentSourceValidate();
            

            try
            {
                if (clsValidate.ValidatePaymentSource(vdrPaymentSource , ref rlsBLLMessage ))
                {
                    fblnInsert = (clsDALPaymentSource.InsertRow(vdrPaymentSource, ref rintPKRowJustInserted));
                }
                else
                {
                    fblnInsert = false;
                }
           }
            catch (SqlException errSQL)
            {
                fblnInsert = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnInsert = false;
                throw (errGEN);
            }
            return fblnInsert;
        }

        /// <summary>
        /// Transactional form of InsertRow. It applies the same validation check, then runs the
        /// insert on rcnn inside rtrn.
        /// </summary>
        public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref int rintPKRowJustInserted,  ref List<OBROTOR.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool fblnInsert = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate clsValidate = new clsPaymentSourceValidate();


            try
            {
                if (clsValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))
                {
                    fblnInsert = (clsDALPaymentSource.InsertRow(vdrPaymentSource, ref rintPKRowJustInserted , ref rcnn, ref rtrn));
                }
                else
                {
                    fblnInsert = false;
                }
            }
            catch (SqlException errSQL)
            {
                fblnInsert = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnInsert = false;
                throw (errGEN);
            }
            return fblnInsert;
        }

        /// <summary>
        /// Applies the same validation check as InsertRow, then has the DAL write the row's current
        /// values. The key is not checked here; SaveRow makes the choice between insert and update.
        /// </summary>
        public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
        {
            bool fblnUpdate = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate clsValidate = new clsPaymentSourceValidate();


            try
            {
                if (clsValidate.ValidatePaymentSource(vdrPaymentSource , ref rlsBLLMessage  ))
                {
                    fblnUpdate = clsDALPaymentSource.UpdateRow(vdrPaymentSource);
                }
                else
                {
                    fblnUpdate = false;
                }
            }
            catch (SqlException errSQL)
            {
                fblnUpdate = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnUpdate = false;
                throw (errGEN);
            }
            return fblnUpdate;
        }

        /// <summary>
        /// Transactional form of UpdateRow. Once validation passes, the update runs on rcnn inside
        /// rtrn without committing.
        /// </summary>
        public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool fblnUpdate = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate clsValidate = new clsPaymentSourceValidate();


            try
            {
                if (clsValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))
                {
                    fblnUpdate = clsDALPaymentSource.UpdateRow(vdrPaymentSource ,ref rcnn, ref rtrn);
                }
                else
                {
                    fblnUpdate = false;
                }
            }
            catch (SqlException errSQL)
            {
                fblnUpdate = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnUpdate = false;
                throw (errGEN);
            }
            return fblnUpdate;
        }


        /// <summary>
        /// Routes the row by lngPKPaymentSource. A key above 0 goes to UpdateRow, and 0 or any
        /// negative key goes to InsertRow with rintPKRowJustInserted. Example: key 12 is updated
        /// and rintPKRowJustInserted is left alone; key 0 is inserted. Validation happens inside
        /// whichever method is chosen.
        /// </summary>
        public bool SaveRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref int rintPKRowJustInserted, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage)
        {
            bool fblnSave = true;
            try
            {
                if (vdrPaymentSource.lngPKPaymentSource > 0)
                {
                    fblnSave = (UpdateRow(vdrPaymentSource, ref rlsBLLMessage));
                }
                else
                {
                    fblnSave = (InsertRow(vdrPaymentSource, ref rintPKRowJustInserted, ref rlsBLLMessage));
                }
            }
            catch (SqlException errSQL)
            {
                fblnSave = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnSave = false;
                throw (errGEN);
            }
            return fblnSave;
        }




        /// <summary>
        /// Uses the same key-based routing as the SaveRow above. rcnn and rtrn are passed to both
        /// branches, so either write joins the caller's transaction.
        /// </summary>
        public bool SaveRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, ref int rintPKRowJustInserted, ref List<OBROTOR.clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool fblnSave = true;
            try
            {
                if (vdrPaymentSource.lngPKPaymentSource > 0)
                {
                    fblnSave = (UpdateRow(vdrPaymentSource, ref rlsBLLMessage,  ref rcnn,  ref rtrn));
                }
                else
                {
                    fblnSave = (InsertRow(vdrPaymentSource, ref rintPKRowJustInserted, ref rlsBLLMessage ,  ref rcnn,   ref rtrn));
                }
            }
            catch (SqlException errSQL)
            {
                fblnSave = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnSave = false;
                throw (errGEN);
            }
            return fblnSave;
        }

        /// <summary>
        /// Reads rows by company key through SelectByFKCompany. The key here is an int, while the
        /// WFK variant below takes a long.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectByFKCompany(vintFK, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }

        /// <summary>
        /// Reads rows whose W company key matches vlngWFK through SelectByWFKCompany, taking the
        /// key as a long like DeleteRowsByWFKCompany.
        /// </summary>
        public bool GetRowsByWFKCompany(long vlngWFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectByWFKCompany(vlngWFK, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }

        /// <summary>
        /// Passes the status value unchanged to SelectByEnumPortalStatus and returns its boolean.
        /// </summary>
        public bool GetRowsByEnumPortalStatus(int venm, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectByEnumPortalStatus(venm, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }

        /// <summary>
        /// GetPaymentSourcePKFromWPK calls this method, and whether that method returns a real key
        /// or 0 depends on the boolean returned here.
        /// </summary>
        public bool GetRowsByWPKPaymentSource(int vlngWPK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool fblnGet = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnGet = clsDALPaymentSource.SelectByWPKPaymentSource(vlngWPK, ref rdtPaymentSource);
            }
            catch (SqlException errSQL)
            {
                fblnGet = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnGet = false;
                throw (errGEN);
            }
            return fblnGet;
        }

        /// <summary>
        /// Deletes by company key with no validation and returns the DAL's boolean.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool fblnDelete = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnDelete = clsDALPaymentSource.DeleteByFKCompany(vintFK);
            }
            catch (SqlException errSQL)
            {
                fblnDelete = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnDelete = false;
                throw (errGEN);
            }
            return fblnDelete;
        }

        /// <summary>
        /// Deletes by the long W company key with no validation and returns the DAL's boolean.
        /// </summary>
        public bool DeleteRowsByWFKCompany(long vlngWFK)
        {
            bool fblnDelete = true;
            clsDALPaymentSource clsDALPaymentSource = new clsDALPaymentSource();

            try
            {
                fblnDelete = clsDALPaymentSource.DeleteByWFKCompany(vlngWFK);
            }
            catch (SqlException errSQL)
            {
                fblnDelete = false;
                throw (errSQL);
            }
            catch (Exception errGEN)
            {
                fblnDelete = false;
                throw (errGEN);
            }
            return fblnDelete;
        }

}
}
