/*
 * Pass-through lookups for pay rows: every public method creates its own clsDALPay, hands it the
 * integer vintFK and the caller's tblPayDataTable by reference, and returns the bool that the
 * matching SelectPayFor... method gives back. The methods are grouped by key kind (LUNICode,
 * LUPaymentMethod, PayBackProcessFirst, PayBackProcessPrevious, PayBackProcessNext, RTILog) and,
 * within a group, by pay status variant. Each one maps one-to-one to the DAL method with the same
 * suffix. These methods read or write no fields, so no call order is needed. A SqlException or any
 * other exception is rethrown to the caller rather than turned into a false result.
 */
using System;
using QUAVOLIX;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard.dstPay;

namespace OBROTOR
{
    public partial class clsPay
    {
        #region Select By FK Methods

        /// <summary>
        /// Forwards vintFK and the caller's table to
        /// SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode. A call with vintFK = 7 sends
        /// 7 unchanged and returns that DAL method's bool as is.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(int vintFK,
                                                                                 ref tblPayDataTable rdtPay)
        {
            // Starts true, yet only the value assigned from the DAL call can reach the return,
            // because each catch block below rethrows instead of falling through.
            bool blnRetVal = true;

            // A new DAL object is made on every call, so this method carries nothing over from one
            // lookup to the next.
            clsDALPay objDALPay = new clsDALPay();
            // Because rdtPay is passed by ref, any table the DAL call assigns to it replaces the
            // caller's reference, not just its rows.
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            // Reached only when the DAL call returned normally; a thrown exception skips this line
            // entirely.
            return blnRetVal;
        }

        /// <summary>
        /// Same shape as the LUNICode lookup above but for the SavedAndPayParamChanged status;
        /// vintFK and rdtPay go straight to
        /// SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUNICode(int vintFK,
                                                                                 ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            // SqlException is caught before Exception because C# rejects a general catch placed
            // ahead of a more specific one. Both blocks rethrow the caught object, so the caller
            // receives the same exception either way.
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// LUNICode lookup for the OpenedandBackProcessed status; the result flag comes only from
        /// SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUNICode(int vintFK,
                                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            // Local to this call, so two callers using the same clsPay instance each work with
            // their own DAL object.
            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// LUNICode variant for the PayPeriodNextNotAdvancePeriod status. On success the caller
        /// reads the rows from rdtPay and the flag from the return value.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(int vintFK,
                                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            // A false here can only come from the DAL method's own result, never from the catch
            // paths.
            return blnRetVal;
        }

        /// <summary>
        /// Start of the LUPaymentMethod group: ten methods, one per status, each forwarding vintFK
        /// to the SelectPayFor...ByFKLUPaymentMethod method with the same status name. This one
        /// covers the None status.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKLUPaymentMethod(int vintFK,
                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            // Example: GetRowsForPayStatusNoneByFKLUPaymentMethod(3, ref dt) runs
            // SelectPayForPayStatusNoneByFKLUPaymentMethod(3, ref dt) and returns its bool.
            try { blnRetVal = objDALPay.SelectPayForPayStatusNoneByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// LUPaymentMethod lookup for the Opened status. No check is made on vintFK, so zero or
        /// negative values reach the DAL call unchanged.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKLUPaymentMethod(int vintFK,
                                                                 ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// OpenandPaid status by LUPaymentMethod. The caller must pass an assignable variable for
        /// rdtPay since it is a ref parameter, and whatever the DAL leaves in it is what the caller
        /// sees.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKLUPaymentMethod(int vintFK,
                                                                         ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenandPaidByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Closed status by LUPaymentMethod. The method adds no filtering of its own, so the rows
        /// the caller gets are exactly those the DAL call leaves in rdtPay.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKLUPaymentMethod(int vintFK,
                                                                 ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusClosedByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Superseded status by LUPaymentMethod. If the DAL call throws, control leaves through the
        /// matching catch and the caller gets the exception instead of a bool.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKLUPaymentMethod(int vintFK,
                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSupersededByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndEmpChanged status by LUPaymentMethod, mapped one-to-one to
        /// SelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(int vintFK,
                                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndEmpPayFreqChanged status by LUPaymentMethod. The LUNICode method for the same
        /// status has an identical body apart from the DAL method it calls.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(int vintFK,
                                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndPayParamChanged status by LUPaymentMethod. The bool and the table travel
        /// separately: the return value is the DAL flag, while the rows come back through rdtPay.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(int vintFK,
                                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// OpenedandBackProcessed status by LUPaymentMethod. Nothing in this method reads rdtPay
        /// before the call, so its prior contents are left entirely to the DAL method.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(int vintFK,
                                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Last LUPaymentMethod variant, for PayPeriodNextNotAdvancePeriod. Like the rest, it keeps
        /// no state and can be called in any order relative to its neighbours.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(int vintFK,
                                                                                            ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            // The status is fixed by which DAL method is named here; no parameter selects it, so
            // each status needs its own wrapper.
            try { blnRetVal = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Start of the PayBackProcessFirst group, again ten status variants; this one forwards to
        /// SelectPayForPayStatusNoneByFKPayBackProcessFirst.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKPayBackProcessFirst(int vintFK,
                                                            ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            // Traced case: with vintFK = 12 the DAL call receives 12 and the caller's table. If it
            // returns true, blnRetVal becomes true and that is what the method returns.
            try { blnRetVal = objDALPay.SelectPayForPayStatusNoneByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Opened status by PayBackProcessFirst; only the DAL method name differs from the None
        /// variant just above.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKPayBackProcessFirst(int vintFK,
                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// OpenandPaid status by PayBackProcessFirst. On the success path the return value is set
        /// once in the try and read once at the end.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKPayBackProcessFirst(int vintFK,
                                                                            ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;

        }

        /// <summary>
        /// Closed status by PayBackProcessFirst, forwarding to
        /// SelectPayForPayStatusClosedByFKPayBackProcessFirst.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKPayBackProcessFirst(int vintFK,
                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusClosedByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Superseded status by PayBackProcessFirst. A SqlException raised inside the DAL call
        /// reaches the caller still typed as SqlException, since the first catch rethrows that same
        /// object.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKPayBackProcessFirst(int vintFK,
                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSupersededByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndEmpChanged status by PayBackProcessFirst; the caller's table and the key pass
        /// through untouched.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(int vintFK,
                                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndEmpPayFreqChanged status by PayBackProcessFirst. Callers choose among these
        /// methods by both the key kind and the status they need.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(int vintFK,
                                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndPayParamChanged status by PayBackProcessFirst, returning the flag from
        /// SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(int vintFK,
                                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// OpenedandBackProcessed status by PayBackProcessFirst.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(int vintFK,
                                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;

        }

        /// <summary>
        /// Last PayBackProcessFirst variant, for the PayPeriodNextNotAdvancePeriod status.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(int vintFK,
                                                                                            ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Start of the PayBackProcessPrevious group. It mirrors the PayBackProcessFirst group
        /// status for status, differing only in the DAL methods called.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKPayBackProcessPrevious(int vintFK,
                                                            ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            // Any exception from SelectPayForPayStatusNoneByFKPayBackProcessPrevious propagates,
            // so callers that need a plain false on failure must catch it themselves.
            try { blnRetVal = objDALPay.SelectPayForPayStatusNoneByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Opened status by PayBackProcessPrevious.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKPayBackProcessPrevious(int vintFK,
                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// OpenandPaid status by PayBackProcessPrevious; the rows arrive through rdtPay, the flag
        /// through the return value.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKPayBackProcessPrevious(int vintFK,
                                                                            ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;

        }

        /// <summary>
        /// Closed status by PayBackProcessPrevious.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKPayBackProcessPrevious(int vintFK,
                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusClosedByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Superseded status by PayBackProcessPrevious.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKPayBackProcessPrevious(int vintFK,
                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSupersededByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndEmpChanged status by PayBackProcessPrevious.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(int vintFK,
                                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndEmpPayFreqChanged status by PayBackProcessPrevious.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(int vintFK,
                                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndPayParamChanged status by PayBackProcessPrevious.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(int vintFK,
                                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// OpenedandBackProcessed status by PayBackProcessPrevious.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(int vintFK,
                                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Last PayBackProcessPrevious variant, for PayPeriodNextNotAdvancePeriod.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(int vintFK,
                                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Start of the PayBackProcessNext group, the third group keyed by PayBackProcess, covering
        /// the same ten statuses in the same order.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKPayBackProcessNext(int vintFK,
                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusNoneByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Opened status by PayBackProcessNext.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKPayBackProcessNext(int vintFK,
                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// OpenandPaid status by PayBackProcessNext.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKPayBackProcessNext(int vintFK,
                                                                         ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenandPaidByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;

        }

        /// <summary>
        /// Closed status by PayBackProcessNext. For example, a call with vintFK = 42 forwards 42
        /// and the caller's table to SelectPayForPayStatusClosedByFKPayBackProcessNext and returns
        /// its bool unchanged.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKPayBackProcessNext(int vintFK,
                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusClosedByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Superseded status by PayBackProcessNext.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKPayBackProcessNext(int vintFK,
                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSupersededByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndEmpChanged status by PayBackProcessNext.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(int vintFK,
                                                                                ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndEmpPayFreqChanged status by PayBackProcessNext.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(int vintFK,
                                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// SavedAndPayParamChanged status by PayBackProcessNext.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext(int vintFK,
                                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// OpenedandBackProcessed status by PayBackProcessNext.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessNext(int vintFK,
                                                                                    ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Last PayBackProcessNext variant, for PayPeriodNextNotAdvancePeriod.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext(int vintFK,
                                                                                        ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// RTILog key: this region has two methods for it, covering the None and Opened statuses.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKRTILog(int vintFK,
                                                             ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusNoneByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            return blnRetVal;
        }

        /// <summary>
        /// Opened status by RTILog, the last method in the region, with the same
        /// forward-and-rethrow body as every method above.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKRTILog(int vintFK,
                                                         ref tblPayDataTable rdtPay)
        {
            bool blnRetVal = true;

            clsDALPay objDALPay = new clsDALPay();
            try { blnRetVal = objDALPay.SelectPayForPayStatusOpenedByFKRTILog(vintFK, ref rdtPay); }
            catch (SqlException SQLExc) { blnRetVal = false; throw SQLExc; }
            catch (Exception Exc) { blnRetVal = false; throw Exc; }
            // As everywhere else, the value returned is exactly what
            // SelectPayForPayStatusOpenedByFKRTILog produced.
            return blnRetVal;
        }


        #endregion
    }
}
