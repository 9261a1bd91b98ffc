/*
 * Business-layer wrapper for P46 declaration rows. Every call is forwarded to a freshly created
 * QUAVOLIX.clsDALP46Declaration, and its bool is returned. Reads fill a caller-supplied
 * tblP46DeclarationDataTable, and deletes work by primary key, by employee foreign key or without
 * a key. Each write has a plain overload plus one that forwards the caller's SqlConnection and
 * SqlTransaction. InsertRow and UpdateRow run ValidateP46Declaration first and skip the DAL when
 * it returns false, whereas SaveRow picks insert or update from lngPKP46Declaration alone. Both
 * catch blocks in every method rethrow.
 */
namespace OBROTOR
{
    public class clsP46Declaration
    {
        /// <summary>
        /// Reads one declaration by primary key vintPK into rdtP46Declaration; the DAL decides what
        /// an unmatched key produces.
        /// </summary>
        public bool GetP46DeclarationRow(int vintPK, ref QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            try
            {
                blnSuccessfull = clsDALP46Declaration.SelectRow(vintPK, ref rdtP46Declaration);
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                // Rethrowing here means SQL errors never turn into a false return, so callers need
                // their own exception handling.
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
        /// Retrieves the declaration rows from SelectRows into the caller's table; no filtering
        /// happens in this class.
        /// </summary>
        public bool GetP46DeclarationRows(ref QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            try
            {
                blnSuccessfull = clsDALP46Declaration.SelectRows(ref rdtP46Declaration);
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
        /// Removes one declaration by key with no validation beforehand; the return value is the
        /// DAL's DeleteRow result.
        /// </summary>
        public bool DeleteP46DeclarationRow(int vintPK)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            try
            {
                blnSuccessfull = clsDALP46Declaration.DeleteRow(vintPK);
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
        /// Calls DeleteRows with no key, so the scope of the delete is set wholly within the DAL.
        /// </summary>
        public bool DeleteP46DeclarationRows()
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            try
            {
                blnSuccessfull = clsDALP46Declaration.DeleteRows();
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
        /// Inserts only after ValidateP46Declaration approves the row, and gives the validator the
        /// caller's rlsBLLMessage; rintPKRowJustInserted is passed only to the DAL insert.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            clsP46DeclarationValidate clsP46DeclarationValidate = new clsP46DeclarationValidate();

            try
            {
                // The gate must stay ahead of the DAL call; otherwise a rejected row would be
                // written before its messages reach the caller.
                if (clsP46DeclarationValidate.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    blnSuccessfull = clsDALP46Declaration.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row returns false without calling the DAL, and rlsBLLMessage is
                    // where the caller finds why. A false that comes from the DAL carries no
                    // messages from this method.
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
        /// Overload for use inside a caller's transaction: the validation gate is unchanged, and
        /// rcnn and rtrn go to the DAL insert. Committing or rolling back is left entirely to the
        /// caller.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            clsP46DeclarationValidate clsP46DeclarationValidate = new clsP46DeclarationValidate();

            try
            {
                if (clsP46DeclarationValidate.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    blnSuccessfull = clsDALP46Declaration.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validated update through the DAL's own connection; only the row is passed to UpdateRow.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            clsP46DeclarationValidate clsP46DeclarationValidate = new clsP46DeclarationValidate();

            try
            {
                if (clsP46DeclarationValidate.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    blnSuccessfull = clsDALP46Declaration.UpdateRow(vdrP46Declaration);
                }
                else
                {
                    // Reached when the validator rejects the row, so UpdateRow is never called.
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
        /// Transactional update: the row is validated, then written with the caller's rcnn and
        /// rtrn; no commit or rollback happens in this method.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            clsP46DeclarationValidate clsP46DeclarationValidate = new clsP46DeclarationValidate();

            try
            {
                if (clsP46DeclarationValidate.ValidateP46Declaration(vdrP46Declaration, ref rlsBLLMessage))
                {
                    blnSuccessfull = clsDALP46Declaration.UpdateRow(vdrP46Declaration, ref rcnn, ref rtrn);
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
        /// Saves by key without calling ValidateP46Declaration, unlike InsertRow and UpdateRow, so
        /// the validator's checks do not run on this path.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();

            try
            {
                // Positive keys take the update path, and zero or negative keys take the insert
                // path; for example, lngPKP46Declaration = 42 updates, while a fresh row with 0
                // inserts.
                if (vdrP46Declaration.lngPKP46Declaration > 0)
                {
                    blnSuccessfull = clsDALP46Declaration.UpdateRow(vdrP46Declaration);
                }
                else
                {
                    // rintPKRowJustInserted is handed on only in this branch; an update leaves the
                    // caller's value as it was.
                    blnSuccessfull = clsDALP46Declaration.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted);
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
        /// Transaction-aware SaveRow: the key test is the same, and both branches share rcnn and
        /// rtrn, so several saves can join one transaction that the caller controls.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();

            try
            {
                if (vdrP46Declaration.lngPKP46Declaration > 0)
                {
                    blnSuccessfull = clsDALP46Declaration.UpdateRow(vdrP46Declaration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = clsDALP46Declaration.InsertRow(vdrP46Declaration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Fills rdtP46Declaration with the declarations that SelectByFKEmployee returns for
        /// employee key vintFK.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstP46Declaration.tblP46DeclarationDataTable rdtP46Declaration)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            try
            {
                blnSuccessfull = clsDALP46Declaration.SelectByFKEmployee(vintFK, ref rdtP46Declaration);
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
        /// Deletes the declarations the DAL links to employee key vintFK; no check or validation
        /// runs first, and exceptions are rethrown as elsewhere.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSuccessfull = true;
            QUAVOLIX.clsDALP46Declaration clsDALP46Declaration = new QUAVOLIX.clsDALP46Declaration();
            try
            {
                blnSuccessfull = clsDALP46Declaration.DeleteByFKEmployee(vintFK);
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
