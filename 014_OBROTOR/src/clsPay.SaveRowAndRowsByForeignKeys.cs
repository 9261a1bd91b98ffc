/*
 * Passes pay-record work from callers to the data-access class clsDALPay, and runs validation
 * before explicit inserts and updates. Every method builds a fresh clsDALPay, makes one call on it
 * and returns that call's bool. InsertRow and UpdateRow also build a fresh clsPayValidate. No
 * state is shared between calls or kept on the instance, so the methods can be called in any
 * order. SaveRow picks update or insert from lngPKPay and does not call ValidatePay. Overloads
 * that take a connection and a transaction pass both through by ref, so a caller can group several
 * writes under one transaction it manages.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;

namespace OBROTOR
{
    public partial class clsPay
    {

        /// <summary>
        /// Calls the data layer's DeleteRows with no key or filter argument, so the set of rows
        /// removed is whatever that method covers and nothing here narrows it. It takes no
        /// connection or transaction, so it cannot join a transaction opened for the transactional
        /// overloads below.
        /// </summary>
        public bool DeletePayRows()
        {
            // The true default never reaches the caller by itself: the one data-layer call always
            // overwrites it before the return, and an exception skips the return entirely.
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {

                // The result is the data layer's own flag, passed through unchanged, so false here
                // means DeleteRows itself reported failure.
                bolFunRes = objDALPay.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // A database error leaves as the original SqlException rather than a false result.
                // This lets callers tell a database failure apart from a validation failure, which
                // in InsertRow and UpdateRow comes back as false.
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                // Any other exception type takes this branch and is rethrown the same way. The
                // method's only non-throwing outcomes are therefore the data layer's true or
                // false.
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }


        /// <summary>
        /// Validates vdrPay before anything touches the database, and writes the row through the
        /// data layer only when ValidatePay returns true. rlsBLLMessage goes to the validator by
        /// ref, so whatever it places there reaches the caller. If validation fails,
        /// rintPKRowJustInserted keeps the caller's value: a caller passing 0 still has 0
        /// afterwards.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();
            // A new validator on each call means no validation state carries over from one insert
            // to the next.
            clsPayValidate objBLLPayValidate = new clsPayValidate();

            try
            {
                // validate first
                if (objBLLPayValidate.ValidatePay(vdrPay, ref rlsBLLMessage) == true)
                {
                    // The new row's primary key comes back through rintPKRowJustInserted.
                    // bolFunRes takes the data layer's success flag, so a row that passed
                    // validation can still end in false if the insert itself reports failure.
                    bolFunRes = objDALPay.InsertRow(vdrPay, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation returns false with no database call and no exception.
                    // The caller learns the reason only from rlsBLLMessage.
                    bolFunRes = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Same validate-then-insert flow as the overload above, but the insert runs on the
        /// caller's rcnn and rtrn. Validation does not use the connection, so a rejected row leaves
        /// the transaction untouched. This method never commits or rolls back. After a false or
        /// thrown result, ending the transaction is left to the code that opened it.
        /// </summary>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();
            // Validation here is the same ValidatePay check as the non-transactional insert, so
            // both overloads accept and reject the same rows.
            clsPayValidate objBLLPayValidate = new clsPayValidate();

            try
            {
                // validate first
                if (objBLLPayValidate.ValidatePay(vdrPay, ref rlsBLLMessage) == true)
                {
                    // rcnn and rtrn are passed by ref, so if the data layer replaces either
                    // reference, the caller's variables see the new object when this returns.
                    bolFunRes = objDALPay.InsertRow(vdrPay, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Returning false before any database call keeps a batch caller's transaction
                    // in its prior state. The caller can then roll back or skip this row.
                    bolFunRes = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Validates vdrPay with the same ValidatePay used for inserts, then updates through the
        /// data layer. No key is passed separately, so whatever identifies the row to change must
        /// come from vdrPay itself. A failed check returns false and the database is not called.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstPay.tblPayRow vdrPay, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();
            clsPayValidate objBLLPayValidate = new clsPayValidate();

            try
            {
                // validate first
                if (objBLLPayValidate.ValidatePay(vdrPay, ref rlsBLLMessage) == true)
                {
                    // The data layer's flag is returned as is. False on this line means the update
                    // call reported failure, not that validation did.
                    bolFunRes = objDALPay.UpdateRow(vdrPay);
                }
                else
                {
                    // Validation failure: false with messages in rlsBLLMessage, and no exception
                    // for the caller to catch.
                    bolFunRes = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Transactional form of UpdateRow: validates first, then updates on the caller's rcnn and
        /// rtrn. Neither commit nor rollback happens here, so a false or thrown result leaves the
        /// transaction open for the caller to end.
        /// </summary>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstPay.tblPayRow vdrPay, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();
            clsPayValidate objBLLPayValidate = new clsPayValidate();

            try
            {
                // validate first
                if (objBLLPayValidate.ValidatePay(vdrPay, ref rlsBLLMessage) == true)
                {
                    // Both connection and transaction go by ref, so any reference the data layer
                    // swaps in is visible to the caller afterwards.
                    bolFunRes = objDALPay.UpdateRow(vdrPay, ref rcnn, ref rtrn);
                }
                else
                {
                    // No database work has happened when this branch runs, so the caller's
                    // transaction holds only what earlier statements did.
                    bolFunRes = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Routes a row to the data layer's update or insert by its key. Unlike InsertRow and
        /// UpdateRow, it makes no ValidatePay call, and this method does not write to
        /// rlsBLLMessage. The result is the bool from whichever data-layer call ran.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                // Any key above zero counts as an existing row. With lngPKPay = 42 the row is
                // updated; with 0 or a negative value such as -1 it is inserted.
                if (vdrPay.lngPKPay > 0)
                {
                    // On the update branch rintPKRowJustInserted is not touched, so it keeps
                    // whatever the caller passed in.
                    bolFunRes = objDALPay.UpdateRow(vdrPay);
                }
                else
                {
                    // Only this branch sets rintPKRowJustInserted, through the data layer's by-ref
                    // parameter.
                    bolFunRes = objDALPay.InsertRow(vdrPay, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Transactional form of SaveRow, using the same key rule as the overload above. Both
        /// branches run on the caller's rcnn and rtrn, so a mix of new and existing rows can be
        /// saved under one transaction. As with the non-transactional SaveRow, no validation runs
        /// first.
        /// </summary>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                // lngPKPay = 0 sends the row to the transactional insert and fills
                // rintPKRowJustInserted. A positive key sends it to the transactional update and
                // leaves rintPKRowJustInserted as passed.
                if (vdrPay.lngPKPay > 0)
                {
                    bolFunRes = objDALPay.UpdateRow(vdrPay, ref rcnn, ref rtrn);
                }
                else
                {
                    // The insert shares the caller's transaction. The new key in
                    // rintPKRowJustInserted is only durable once the caller commits.
                    bolFunRes = objDALPay.InsertRow(vdrPay, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        

        /// <summary>
        /// Hands vintFK and the caller's pay table to the data layer's SelectByFKEmployee and
        /// returns its flag. The table goes by ref, so after the call the caller should use the
        /// reference now held in rdtPay. vintFK is not range-checked here, so 0 or a negative key
        /// reaches the data layer unchanged.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                // Which rows come back, and whether rdtPay is filled or replaced, is decided
                // entirely by the data-layer method. This wrapper adds no filtering.
                bolFunRes = objDALPay.SelectByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key counterpart of GetRowsByFKEmployee, delegating to SelectByFKDivision with
        /// the same by-ref table and rethrow handling.
        /// </summary>
        public bool GetRowsByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Department-key lookup through SelectByFKDepartment. vintFK is passed through unchecked
        /// and the data layer's flag is returned.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKDepartment(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Location-key lookup through SelectByFKLocation, with the caller's table passed by ref so
        /// the data layer's result lands in the caller's variable.
        /// </summary>
        public bool GetRowsByFKLocation(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKLocation(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Lookup through SelectByFKLUTaxYear. Like the other key lookups, this method opens no
        /// transaction and reads outside any transaction the caller may hold.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Lookup through SelectByFKLUPayFrequency. Errors surface as exceptions, while a false
        /// return carries the data layer's own failure signal.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Lookup through SelectByFKLUNICode. The key and the table reference are forwarded
        /// unchanged.
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Lookup through SelectByFKLUPaymentMethod, following the same single-call pattern as the
        /// other key lookups.
        /// </summary>
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// First of three PayBackProcess lookups (First, Previous, Next). Each one calls its own
        /// data-layer select, so the same vintFK can yield different rows across the three methods.
        /// </summary>
        public bool GetRowsByFKPayBackProcessFirst(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// PayBackProcess lookup delegating to SelectByFKPayBackProcessPrevious. The handling is
        /// identical to the First and Next variants.
        /// </summary>
        public bool GetRowsByFKPayBackProcessPrevious(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// PayBackProcess lookup delegating to SelectByFKPayBackProcessNext.
        /// </summary>
        public bool GetRowsByFKPayBackProcessNext(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Lookup through SelectByFKRTILog, with the caller's table passed by ref and the data
        /// layer's flag returned.
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectByFKRTILog(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Deletes through the data layer's DeleteByFKEmployee for the given key and returns its
        /// flag. There is no validation and no connection or transaction parameter, so this delete
        /// cannot join a transaction opened for the transactional save overloads.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                // vintFK reaches the data layer unchecked. What a key of 0 or one with no matching
                // rows returns is up to DeleteByFKEmployee.
                bolFunRes = objDALPay.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key delete through DeleteByFKDivision, following the same pattern as
        /// DeleteRowsByFKEmployee.
        /// </summary>
        public bool DeleteRowsByFKDivision(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKDivision(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Department-key delete through DeleteByFKDivision's sibling DeleteByFKDepartment. The
        /// result flag comes straight from the data layer.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKDepartment(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Location-key delete through DeleteByFKLocation. Exceptions are rethrown rather than
        /// reported as false.
        /// </summary>
        public bool DeleteRowsByFKLocation(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKLocation(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Delete through DeleteByFKLUTaxYear, passing vintFK through unchanged.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKLUTaxYear(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Delete through DeleteByFKLUPayFrequency. It runs outside any caller transaction, like
        /// the other key deletes.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Delete through DeleteByFKLUNICode, returning the data layer's flag.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKLUNICode(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Delete through DeleteByFKLUPaymentMethod.
        /// </summary>
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// First of three PayBackProcess deletes. Each maps to its own data-layer method, so the
        /// First, Previous and Next variants are not interchangeable.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessFirst(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKPayBackProcessFirst(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// PayBackProcess delete through DeleteByFKPayBackProcessPrevious.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessPrevious(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKPayBackProcessPrevious(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// PayBackProcess delete through DeleteByFKPayBackProcessNext.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessNext(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKPayBackProcessNext(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }

        /// <summary>
        /// Delete through DeleteByFKRTILog. It is the last of the key deletes and uses the same
        /// single-call and rethrow pattern.
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.DeleteByFKRTILog(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }

        /// <summary>
        /// Reads one employee's pay rows through SelectPayForPayStatusNoneByFKEmployee. The status
        /// filtering is done entirely by that data-layer method; this wrapper adds only the try and
        /// rethrow around it. The result lands in the caller's table through the ref parameter.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                // Both the status condition and the key match live in the data-layer query.
                // Changing which rows count for this status means changing that query, not this
                // method.
                bolFunRes = objDALPay.SelectPayForPayStatusNoneByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Employee-key status query delegating to SelectPayForPayStatusOpenedByFKEmployee, with
        /// the same by-ref table and rethrow handling.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusOpenedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Status query through SelectPayForPayStatusOpenandPaidByFKEmployee. It is a separate
        /// data-layer call, not a combination of the Opened query with another query in this class.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusOpenandPaidByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Status query through SelectPayForPayStatusClosedByFKEmployee, forwarding vintFK
        /// unchecked.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusClosedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Status query through SelectPayForPayStatusSupersededByFKEmployee, returning the data
        /// layer's flag.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusSupersededByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Status query through SelectPayForPayStatusSavedAndEmpChangedByFKEmployee. It is one of
        /// three "Saved and ... changed" queries, each backed by its own data-layer select.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Status query through SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKEmployee.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Status query through SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Status query through SelectPayForPayStatusOpenedandBackProcessedByFKEmployee. It is
        /// separate from both the Opened query and the PayBackProcess key lookups.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Status query through SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee,
        /// with the same single-call wrapper as the other employee status queries.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key form of the None status query, through
        /// SelectPayForPayStatusNoneByFKDivision. vintFK here is a division key, so the same number
        /// passed to the employee version can select entirely different rows.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusNoneByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key Opened query through SelectPayForPayStatusOpenedByFKDivision.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusOpenedByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key query through SelectPayForPayStatusOpenandPaidByFKDivision, returning the
        /// data layer's flag.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusOpenandPaidByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key Closed query through SelectPayForPayStatusClosedByFKDivision.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusClosedByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key Superseded query through SelectPayForPayStatusSupersededByFKDivision.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusSupersededByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key query through SelectPayForPayStatusSavedAndEmpChangedByFKDivision.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key query through SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key query through SelectPayForPayStatusSavedAndPayParamChangedByFKDivision.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }
        /// <summary>
        /// Division-key query through SelectPayForPayStatusOpenedandBackProcessedByFKDivision. As
        /// with every method here, a database error comes back as the original SqlException and
        /// other failures as the exception thrown.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKDivision(int vintFK, ref QUAVOLIX.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool bolFunRes = true;
            QUAVOLIX.clsDALPay objDALPay = new QUAVOLIX.clsDALPay();

            try
            {
                bolFunRes = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKDivision(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                bolFunRes = false;

                throw SQLexc;
            }
            catch (Exception exc)
            {
                bolFunRes = false;

                throw exc;
            }

            return bolFunRes;
        }

    }
}
