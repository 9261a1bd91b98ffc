/*
 * Wraps access to P35 detail rows. Each method creates a clsDALP35Detail, forwards the call to it,
 * returns the data layer's boolean and rethrows any exception. InsertRow and UpdateRow run
 * clsP35DetailValidate first and skip the database when validation fails. SaveRow instead chooses
 * update or insert from the primary key without validating. Overloads that take a SqlConnection
 * and SqlTransaction enlist the write in the caller's transaction. CreateDefaultDeclarationsRow
 * chains GetRowsByFKCompany and the transactional SaveRow so that a company ends up with a
 * declarations row whose six flags are all false.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Standard;
using DORVAVO.Lists;

namespace BRASAVEL
{
    public class clsP35Detail
    {
        /// <summary>
        /// Reuses the company's first P35 detail row, or starts a new one, clears its declaration
        /// flags and saves it inside the caller's transaction. SaveRow then updates when the row's
        /// key is above zero and inserts otherwise.
        /// </summary>
        public bool CreateDefaultDeclarationsRow(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnCompany)
        {
            bool blnReturn = true;

            try
            {
                //###################################################################################################################
                //This insert is for FPS Dec. Customs Supplement INSERT #############################################
                clsP35Detail bllP35Detail = new clsP35Detail();
                // A fresh typed table that GetRowsByFKCompany fills with the company's rows.
                dstP35Detail.tblP35DetailDataTable dtP35Detail = new dstP35Detail.tblP35DetailDataTable();
                dstP35Detail.tblP35DetailRow drP35Detail;
                int intPKRowJustCreated = 0;
                // Reading Rows[0] relies on a true result meaning at least one row came back. When
                // the company has several rows, only the first one is reset.
                if (bllP35Detail.GetRowsByFKCompany(vintPKCompany, ref dtP35Detail))
                {
                    //We are okay and we got rows.
                    drP35Detail = (dstP35Detail.tblP35DetailRow)dtP35Detail.Rows[0];
                }
                else
                {
                    // NewRow builds a detached row from the table's schema without adding it to
                    // dtP35Detail. The row goes straight to SaveRow.
                    drP35Detail = (dstP35Detail.tblP35DetailRow)dtP35Detail.NewRow();
                }

                // The foreign key is set on a fetched row as well, so the saved row always points
                // at vintPKCompany.
                drP35Detail.lngFKCompany = vintPKCompany;

                // All six flags are set to false, so any earlier answers on an existing row are
                // overwritten, not merged.
                drP35Detail.blnP11DDue = false;
                drP35Detail.blnFreeOfTaxPayments = false;
                drP35Detail.blnExpensesorBenefits = false;
                drP35Detail.blnEmpOutOfUK = false;
                drP35Detail.blnEmpPaidtoThirdParty = false;
                drP35Detail.blnServicePayments = false;


                // The connection and transaction pass through by ref, so the commit or rollback
                // stays with the caller. SaveRow does not run the validator.
                blnReturn = bllP35Detail.SaveRow(drP35Detail, ref intPKRowJustCreated, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);

                //###################################################################################################################

            }
            catch (SqlException exc)
            {
                blnReturn = false;

                // The exception reaches the caller, which owns rtrnCompany and decides whether to
                // roll back.
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }
            finally
            {
            }

            return blnReturn;
        }
        /// <summary>
        /// Loads one row by primary key into the caller's table through SelectRow and returns the
        /// data layer's flag.
        /// </summary>
        public bool GetP35DetailRow(int vintPK, ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();

            try
            {
                blnReturn = dalP35Detail.SelectRow(vintPK, ref rdtP35Detail);
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Fills rdtP35Detail through SelectRows. This method applies no key or company filter.
        /// </summary>
        public bool GetP35DetailRows(ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();

            try
            {
                blnReturn = dalP35Detail.SelectRows(ref rdtP35Detail);
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Deletes the row whose primary key is vintPK. No validation runs, and this overload takes
        /// no connection or transaction.
        /// </summary>
        public bool DeleteP35DetailRow(int vintPK)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();

            try
            {
                blnReturn = dalP35Detail.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls DeleteRows with no argument, so no key or company is passed to limit what the data
        /// layer removes.
        /// </summary>
        public bool DeleteP35DetailRows()
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();

            try
            {
                blnReturn = dalP35Detail.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validates first and inserts only when validation passes. A failed validation returns
        /// false without calling the database, and any messages the validator adds stay in
        /// rlsBLLMessage. On success, rintPKRowJustInserted receives the key the data layer
        /// assigns.
        /// </summary>
        public bool InsertRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();
            clsP35DetailValidate bllP35DetailValidate = new clsP35DetailValidate();

            try
            {
                // Putting the validator first keeps rows that fail clsP35DetailValidate away from
                // InsertRow.
                if (bllP35DetailValidate.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    blnReturn = dalP35Detail.InsertRow(vdrP35Detail, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Same steps as the other InsertRow, but rcnn and rtrn go to the data layer so the insert
        /// joins the caller's open transaction. The caller commits or rolls back.
        /// </summary>
        public bool InsertRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();
            clsP35DetailValidate bllP35DetailValidate = new clsP35DetailValidate();

            try
            {
                if (bllP35DetailValidate.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    blnReturn = dalP35Detail.InsertRow(vdrP35Detail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validates the row, then updates it through the data layer. False comes from either a
        /// failed validation or the data layer, and only validation failures can leave messages in
        /// rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();
            clsP35DetailValidate bllP35DetailValidate = new clsP35DetailValidate();

            try
            {
                if (bllP35DetailValidate.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    blnReturn = dalP35Detail.UpdateRow(vdrP35Detail);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Transactional form of UpdateRow. The update runs on rcnn within rtrn, so it can be
        /// rolled back together with the caller's other writes.
        /// </summary>
        public bool UpdateRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();
            clsP35DetailValidate bllP35DetailValidate = new clsP35DetailValidate();

            try
            {
                if (bllP35DetailValidate.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    blnReturn = dalP35Detail.UpdateRow(vdrP35Detail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Chooses update or insert from the primary key alone. Unlike InsertRow and UpdateRow, no
        /// validator runs.
        /// </summary>
        public bool SaveRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();

            try
            {
                // Example: a row with lngPKP35Detail 17 updates row 17, while a key of 0 or below
                // inserts and rintPKRowJustInserted takes the new key.
                if (vdrP35Detail.lngPKP35Detail > 0)
                {
                    blnReturn = dalP35Detail.UpdateRow(vdrP35Detail);
                }
                else
                {
                    blnReturn = dalP35Detail.InsertRow(vdrP35Detail, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Transactional form of SaveRow, used by CreateDefaultDeclarationsRow. The same key test
        /// decides between update and insert, and both run on rcnn within rtrn.
        /// </summary>
        public bool SaveRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();

            try
            {
                if (vdrP35Detail.lngPKP35Detail > 0)
                {
                    blnReturn = dalP35Detail.UpdateRow(vdrP35Detail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = dalP35Detail.InsertRow(vdrP35Detail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Selects the rows whose company foreign key is vintFK into rdtP35Detail.
        /// CreateDefaultDeclarationsRow reads Rows[0] when this returns true.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();

            try
            {
                blnReturn = dalP35Detail.SelectByFKCompany(vintFK, ref rdtP35Detail);
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
        /// <summary>
        /// Removes the company's rows through DeleteByFKCompany, without a connection or
        /// transaction from the caller.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;

            clsDALP35Detail dalP35Detail = new clsDALP35Detail();

            try
            {
                blnReturn = dalP35Detail.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
    }
}
