/*
 * Business-layer wrapper around DORVAVO.clsDALP38A. Each method builds a fresh data-access object,
 * forwards its arguments and returns the DAL's bool, so no state carries between calls. Reads fill
 * the caller's typed tblP38ADataTable, and deletes work by primary key, by a foreign key or with
 * no key at all. Writes come in two forms: one where the DAL manages its own connection, and one
 * that reuses the caller's SqlConnection and SqlTransaction. InsertRow and UpdateRow gate the
 * write on clsP38AValidate.ValidateP38A, while SaveRow picks insert or update from the row's key.
 * Both catch blocks in every method rethrow.
 */
namespace BRASAVEL
{
    public class clsP38A
    {
        /// <summary>
        /// Loads the row with primary key vintPK into rdtP38A; the result is whatever SelectRow
        /// reports, and what an unmatched key yields is decided inside SelectRow.
        /// </summary>
        public bool GetP38ARow(int vintPK, ref DORVAVO.Datasets.Standard.dstP38A.tblP38ADataTable rdtP38A)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            try
            {
                blnSuccessfull = clsDALP38A.SelectRow(vintPK, ref rdtP38A);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                // The caught exception is thrown again, so a database failure reaches the caller
                // as an exception rather than as a false return; the general catch below does the
                // same for everything else.
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Fills rdtP38A with the rows the DAL's SelectRows returns; no filter or paging is applied
        /// at this layer.
        /// </summary>
        public bool GetP38ARows(ref DORVAVO.Datasets.Standard.dstP38A.tblP38ADataTable rdtP38A)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            try
            {
                blnSuccessfull = clsDALP38A.SelectRows(ref rdtP38A);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Deletes by primary key through the DAL; no validation or dependency check runs at this
        /// layer first.
        /// </summary>
        public bool DeleteP38ARow(int vintPK)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            try
            {
                blnSuccessfull = clsDALP38A.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Calls the DAL's DeleteRows with no key or filter argument, so the scope of the delete is
        /// fixed entirely inside the DAL.
        /// </summary>
        public bool DeleteP38ARows()
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            try
            {
                blnSuccessfull = clsDALP38A.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Validates first and inserts only when ValidateP38A returns true. rlsBLLMessage is handed
        /// to the validator so its messages can reach the caller, and rintPKRowJustInserted is
        /// passed only to the DAL insert.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            clsP38AValidate clsP38AValidate = new clsP38AValidate();

            try
            {
                // Validation must precede the DAL call, so that a rejected row never reaches the
                // insert.
                if (clsP38AValidate.ValidateP38A(vdrP38A, ref rlsBLLMessage))
                {
                    blnSuccessfull = clsDALP38A.InsertRow(vdrP38A, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure returns false without calling the DAL or touching
                    // rintPKRowJustInserted; callers read rlsBLLMessage to tell this apart from a
                    // false reported by the DAL.
                    blnSuccessfull = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Transactional overload with the same validation gate, but the insert runs on the
        /// caller's rcnn and rtrn. This method neither opens, commits nor rolls back anything, so
        /// the transaction's outcome is the caller's job.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            clsP38AValidate clsP38AValidate = new clsP38AValidate();

            try
            {
                if (clsP38AValidate.ValidateP38A(vdrP38A, ref rlsBLLMessage))
                {
                    // The connection and transaction are forwarded by ref so the DAL can run the
                    // insert inside the caller's transaction.
                    blnSuccessfull = clsDALP38A.InsertRow(vdrP38A, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Same validate-then-write gate as InsertRow, but the DAL's UpdateRow receives only the
        /// row and uses its own connection.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstP38A.tblP38ARow vdrP38A, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            clsP38AValidate clsP38AValidate = new clsP38AValidate();

            try
            {
                if (clsP38AValidate.ValidateP38A(vdrP38A, ref rlsBLLMessage))
                {
                    blnSuccessfull = clsDALP38A.UpdateRow(vdrP38A);
                }
                else
                {
                    // Reached when validation rejects the row; the DAL update is skipped and false
                    // is returned.
                    blnSuccessfull = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Update variant that joins the caller's connection and transaction after validation
        /// passes; nothing here commits or rolls back.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstP38A.tblP38ARow vdrP38A, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            clsP38AValidate clsP38AValidate = new clsP38AValidate();

            try
            {
                if (clsP38AValidate.ValidateP38A(vdrP38A, ref rlsBLLMessage))
                {
                    blnSuccessfull = clsDALP38A.UpdateRow(vdrP38A, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Chooses between update and insert by the row's key and goes straight to the DAL, without
        /// the ValidateP38A call that InsertRow and UpdateRow make.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();

            try
            {
                // A key above zero is treated as an existing row and updated, while zero or a
                // negative key is inserted. For example, lngPKP38A = 17 calls UpdateRow, and a new
                // row with lngPKP38A = 0 calls InsertRow.
                if (vdrP38A.lngPKP38A > 0)
                {
                    blnSuccessfull = clsDALP38A.UpdateRow(vdrP38A);
                }
                else
                {
                    // Only this branch passes rintPKRowJustInserted on; after an update it keeps
                    // whatever value the caller supplied.
                    blnSuccessfull = clsDALP38A.InsertRow(vdrP38A, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Transactional SaveRow: the same key test picks UpdateRow or InsertRow, and both run on
        /// the caller's rcnn and rtrn.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();

            try
            {
                // Both branches share the caller's transaction, so a mix of inserts and updates
                // saved one after another can be committed or rolled back together by the caller.
                if (vdrP38A.lngPKP38A > 0)
                {
                    blnSuccessfull = clsDALP38A.UpdateRow(vdrP38A, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = clsDALP38A.InsertRow(vdrP38A, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Selection by the company foreign key happens in SelectByFKCompany; this method only
        /// forwards vintFK and the table to fill.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstP38A.tblP38ADataTable rdtP38A)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            try
            {
                blnSuccessfull = clsDALP38A.SelectByFKCompany(vintFK, ref rdtP38A);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Same forwarding as GetRowsByFKCompany, but keyed on the P38ACorrelationID foreign key
        /// instead.
        /// </summary>
        public bool GetRowsByFKP38ACorrelationID(int vintFK, ref DORVAVO.Datasets.Standard.dstP38A.tblP38ADataTable rdtP38A)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            try
            {
                blnSuccessfull = clsDALP38A.SelectByFKP38ACorrelationID(vintFK, ref rdtP38A);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Bulk delete of the rows tied to company key vintFK, with no validation or confirmation
        /// at this layer; the bool is what DeleteByFKCompany reports.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            try
            {
                blnSuccessfull = clsDALP38A.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// Removes the rows linked to correlation key vintFK via DeleteByFKP38ACorrelationID; as
        /// with the other deletes, exceptions propagate and only the DAL's own result is returned.
        /// </summary>
        public bool DeleteRowsByFKP38ACorrelationID(int vintFK)
        {
            bool blnSuccessfull = true;
            DORVAVO.clsDALP38A clsDALP38A = new DORVAVO.clsDALP38A();
            try
            {
                blnSuccessfull = clsDALP38A.DeleteByFKP38ACorrelationID(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
    }
}
