/*
 * Business-layer wrapper over clsDALP46ExPatDeclaration for P46 ex-pat declaration rows. It reads
 * and deletes by key, by employee foreign key or without a key, and it inserts, updates or saves
 * single rows. Every method creates a fresh DAL object, and the class keeps no state between
 * calls. Write methods first run clsP46ExPatDeclarationValidate on the row and reach the DAL only
 * when that passes; validation messages go into the caller's list. The overloads that take a
 * connection and transaction pass both to the DAL, so the work can be part of a larger unit the
 * caller controls.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using static QUAVOLIX.Datasets.Standard.dstP46ExPatDeclaration;

namespace OBROTOR
{
    public class clsP46ExPatDeclaration
    {
        /// <summary>
        /// Loads the row with key vintPK through the DAL. The DAL fills the table as an out
        /// argument, so any table the caller passed in is not read. Afterwards the caller's
        /// rdtP46ExPatDeclaration variable refers to whatever table the DAL assigned, and the DAL's
        /// bool is returned as is.
        /// </summary>
        public bool GetP46ExPatDeclarationRow(int vintPK, ref tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();

            try
            {
                blnSucceeded = objP46ExPatDeclaration.SelectRow
                (
                    vintPK
                    , out rdtP46ExPatDeclaration
                );
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            // Reached only when nothing was thrown, so the value is the DAL's own result.
            return blnSucceeded;
        }

        /// <summary>
        /// Same pattern as GetP46ExPatDeclarationRow but with no key, so the DAL's SelectRows
        /// decides which rows come back. The caller's table variable is again replaced through the
        /// out argument.
        /// </summary>
        public bool GetP46ExPatDeclarationRows(ref tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();

            try
            {
                blnSucceeded = objP46ExPatDeclaration.SelectRows
                (
                    out rdtP46ExPatDeclaration
                );
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Deletes by primary key vintPK and returns the DAL's bool directly; deletes involve no
        /// validation and no message list.
        /// </summary>
        public bool DeleteP46ExPatDeclarationRow(int vintPK)
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();

            try
            {
                blnSucceeded = objP46ExPatDeclaration.DeleteRow
                (
                    vintPK
                );
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Calls the DAL's DeleteRows with no key or filter, so the scope of the delete is decided
        /// entirely inside the DAL; nothing here limits which rows are removed.
        /// </summary>
        public bool DeleteP46ExPatDeclarationRows()
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();

            try
            {
                blnSucceeded = objP46ExPatDeclaration.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Validates, then inserts without a caller transaction. If validation fails, the DAL is
        /// never called, false is returned and rintPKRowJustInserted keeps the value the caller
        /// passed in. Otherwise the DAL sets it through the out argument.
        /// </summary>
        public bool InsertRow
        (
            tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objValidate = new clsP46ExPatDeclarationValidate();

            try
            {
                // rlsBLLMessage goes to the validator by reference, so anything it records reaches
                // the caller's list even when this method then returns false.
                if (objValidate.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    blnSucceeded = objP46ExPatDeclaration.InsertRow
                    (
                        vdrP46ExPatDeclaration
                        , out rintPKRowJustInserted
                    );
                }
                else
                {
                    // A validation failure is reported only as false plus the messages; it is not
                    // thrown.
                    blnSucceeded = false;
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Transactional insert with the same validation gate as the plain overload, but rcnn and
        /// rtrn go by reference to the DAL. This method itself neither commits nor rolls back
        /// anything.
        /// </summary>
        public bool InsertRow
        (
            tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
        )
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objValidate = new clsP46ExPatDeclarationValidate();

            try
            {
                if (objValidate.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    blnSucceeded = objP46ExPatDeclaration.InsertRow
                    (
                        vdrP46ExPatDeclaration
                        , out rintPKRowJustInserted
                        , ref rcnn
                        , ref rtrn
                    );
                }
                else
                {
                    // The DAL was not reached, so the caller's connection and transaction are left
                    // exactly as they were; what to do with them after a false result is up to the
                    // caller.
                    blnSucceeded = false;
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Validates, then updates through the DAL. No separate key argument is passed, so the DAL
        /// works only from the row itself.
        /// </summary>
        public bool UpdateRow
        (
            tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
            , ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objValidate = new clsP46ExPatDeclarationValidate();

            try
            {
                if (objValidate.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    blnSucceeded = objP46ExPatDeclaration.UpdateRow(vdrP46ExPatDeclaration);
                }
                else
                {
                    // On validation failure the DAL's UpdateRow is skipped, so no write is
                    // attempted.
                    blnSucceeded = false;
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Transactional update. Like the transactional insert, it hands rcnn and rtrn to the DAL
        /// and does not commit or roll back itself.
        /// </summary>
        public bool UpdateRow
        (
            tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
        )
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();
            clsP46ExPatDeclarationValidate objValidate = new clsP46ExPatDeclarationValidate();

            try
            {
                if (objValidate.ValidateP46ExPatDeclaration(vdrP46ExPatDeclaration, ref rlsBLLMessage))
                {
                    blnSucceeded = objP46ExPatDeclaration.UpdateRow(vdrP46ExPatDeclaration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSucceeded = false;
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Insert-or-update decided only by lngPKP46ExPatDeclaration. It goes through UpdateRow or
        /// InsertRow, so clsP46ExPatDeclarationValidate runs and any messages go to rlsBLLMessage.
        /// </summary>
        public bool SaveRow
        (
            tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnSucceeded = true;

            try
            {
                // Example: a key of 57 goes to UpdateRow, and rintPKRowJustInserted is left as
                // passed in. A key of 0, or any value not above zero, goes to InsertRow, which
                // sets rintPKRowJustInserted only if validation passes.
                if (vdrP46ExPatDeclaration.lngPKP46ExPatDeclaration > 0)
                {
                    blnSucceeded = UpdateRow(vdrP46ExPatDeclaration, ref rlsBLLMessage);
                }
                else
                {
                    blnSucceeded = InsertRow
                    (
                        vdrP46ExPatDeclaration
                        , ref rintPKRowJustInserted
                        , ref rlsBLLMessage
                    );
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Transactional insert-or-update. It uses the same key test and likewise validates
        /// first.
        /// </summary>
        public bool SaveRow
        (
            tblP46ExPatDeclarationRow vdrP46ExPatDeclaration
            , ref int rintPKRowJustInserted
            , ref List<clsBLLMessage> rlsBLLMessage
            , ref SqlConnection rcnn
            , ref SqlTransaction rtrn
        )
        {
            bool blnSucceeded = true;

            try
            {
                // Same test as the plain SaveRow: a key of 0 inserts and a key of 57 updates. Both
                // branches use the caller's rcnn and rtrn.
                if (vdrP46ExPatDeclaration.lngPKP46ExPatDeclaration > 0)
                {
                    blnSucceeded = UpdateRow(vdrP46ExPatDeclaration, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSucceeded = InsertRow
                    (
                        vdrP46ExPatDeclaration
                        , ref rintPKRowJustInserted
                        , ref rlsBLLMessage
                        , ref rcnn
                        , ref rtrn
                    );
                }
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Loads the rows tied to employee key vintFK via the DAL's SelectByFKEmployee. The
        /// caller's table variable is replaced through the out argument, and the DAL's bool is
        /// returned.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref tblP46ExPatDeclarationDataTable rdtP46ExPatDeclaration)
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();

            try
            {
                blnSucceeded = objP46ExPatDeclaration.SelectByFKEmployee
                (
                    vintFK
                    , out rdtP46ExPatDeclaration
                );
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

        /// <summary>
        /// Removes the rows for employee key vintFK in one DAL call, with no validation and no
        /// message list. It takes no connection or transaction parameter, unlike the transactional
        /// write overloads.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSucceeded = true;
            clsDALP46ExPatDeclaration objP46ExPatDeclaration = new clsDALP46ExPatDeclaration();

            try
            {
                blnSucceeded = objP46ExPatDeclaration.DeleteByFKEmployee
                (
                    vintFK
                );
            }
            catch (SqlException exc)
            {
                blnSucceeded = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSucceeded = false;
                throw exc;
            }

            return blnSucceeded;
        }

    }
}
