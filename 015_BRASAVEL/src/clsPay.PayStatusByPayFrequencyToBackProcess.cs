using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public partial class clsPay
    {
        #region GetRows functions

        #region GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear

        /// <summary>
        /// Method for selecting all records
        /// where Status Pay Period Next Not Advance;
        /// for a given FKLUTaxYear
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select call is guarded. The clsDALPay constructor above runs outside this
            // block, so a failure there reaches the caller without passing through these handlers.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error is never turned into a false result. The exception always
                // leaves this method, so callers must catch it themselves.
                blnRowsFound = false;

                // The same SqlException object goes up, so its Number and Errors details stay
                // available to the caller.
                throw err;
            }
            catch (Exception err)
            {
                // This handler takes every exception except SqlException, which the block above
                // catches first. The two must stay in this order, because the compiler rejects a
                // general catch placed before a more specific one.
                blnRowsFound = false;

                // Any other failure from the select also leaves as an exception, and no boolean is
                // returned.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear

        #region GetRowsForPayStatusNoneByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status None;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusNoneByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The returned flag is always exactly what the select returns. Every path that skips
            // the assignment ends in a throw, so the initial true is never returned by itself.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusNoneByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // Callers can read false only as a select result for the None status. A database
                // failure arrives as this exception instead.
                blnRowsFound = false;

                // The caught object is passed on with its SqlException type, so callers can still
                // catch SqlException by type.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database errors propagate the same way, so both handlers end with the caller
                // holding an exception.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusNoneByFKLUPayFrequency

        #region GetRowsForPayStatusOpenedByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay is passed by ref, so the select may replace the caller's table, not only fill
            // it. Callers should use their own variable again after the call.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // When the select for the Opened status fails, rdtPay stays as the select left it
                // and no flag is returned.
                blnRowsFound = false;

                // The SqlException reaches the caller with its database error details intact.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions leave here too, so a caller must handle both kinds around this
                // call.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenedByFKLUPayFrequency

        #region GetRowsForPayStatusOpenandPaidByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Open and Paid;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenandPaidByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // vintFK is handed on without checks, so zero, negative or unknown pay-frequency keys
            // reach the select as given. What comes back for them depends on that query.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenandPaidByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // Failure of the Open and Paid select is signalled only by the exception, not by
                // the returned flag.
                blnRowsFound = false;

                // Rethrowing lets the caller handle SqlException as if it had called the select
                // directly.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other failure is passed on as well. Nothing is logged or swallowed here.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenandPaidByFKLUPayFrequency

        #region GetRowsForPayStatusClosedByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Closed;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusClosedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select sits inside the try, so the table adapter is built before any
            // handler can apply.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusClosedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For the Closed lookup a database error ends the method here, and the caller gets
                // the exception rather than false.
                blnRowsFound = false;

                // The SqlException goes up with its type and error list unchanged.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database failures also leave as exceptions, and the flag is not returned.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusClosedByFKLUPayFrequency

        #region GetRowsForPayStatusSupersededByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Superseded;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSupersededByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The result is the select's own flag for Superseded rows. The true set at the top
            // only holds until the call returns.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSupersededByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A failed Superseded select produces no return value. The caller sees only the
                // exception.
                blnRowsFound = false;

                // The caller can still tell a database error from other failures by the exception
                // type.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other failures are rethrown as well, so the caller gets no partial success flag.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSupersededByFKLUPayFrequency

        #region GetRowsForPayStatusSavedAndEmpChangedByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Employee Changed;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndEmpChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay goes by ref into the select, so after the call the caller's variable may
            // point to a different table.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // When the Saved And Employee Changed select fails, the exception is the only
                // signal. False is not returned.
                blnRowsFound = false;

                // The SqlException is rethrown as the same object, so its error numbers are kept.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // All other exceptions from the select reach the caller too.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndEmpChangedByFKLUPayFrequency

        #region GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Employee Pay Freq Changed;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The pay-frequency key is passed on unchanged. No range or zero check happens in this
            // layer.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error during the Saved And Employee Pay Freq Changed select leaves
                // through this rethrow, not through the return value.
                blnRowsFound = false;

                // Callers that catch SqlException still receive it here.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Anything else thrown by the select is passed up the same way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency

        #region GetRowsForPayStatusSavedAndPayParamChangedByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Payment Parameters Changed;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The returned flag comes straight from the select. This method adds no test of its
            // own on the rows in rdtPay.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For the Saved And Payment Parameters Changed select, a database failure ends in
                // an exception, never in false.
                blnRowsFound = false;

                // The same SqlException object reaches the caller with its details.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other errors propagate as well, leaving rdtPay as the select left it.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndPayParamChangedByFKLUPayFrequency

        #region GetRowsForPayStatusOpenedandBackProcessedByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened and Back Processed;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedandBackProcessedByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select is inside the try. The adapter constructed above is outside these
            // handlers.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A failed Opened and Back Processed select returns nothing. The caller receives
                // this exception instead.
                blnRowsFound = false;

                // Rethrowing keeps the SqlException type for callers that handle database errors
                // separately.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // All other exceptions leave here too, so both handlers behave alike.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusOpenedandBackProcessedByFKLUPayFrequency

        #region GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency

        /// <summary>
        /// Method for selecting all records
        /// where Status Pay Period Next Not Advance;
        /// for a given FKLUPayFrequency
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The flag returned is always the select's own result for this status and key, because
            // both failure paths throw.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error for the Pay Period Next Not Advance lookup is passed on, not
                // reported as false.
                blnRowsFound = false;

                // The SqlException keeps its database error details on the way up.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other exception from the select is rethrown in the same way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency

        #region GetRowsForPayStatusNoneByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status None;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusNoneByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // vintFK is an NI code key passed on unchecked. Zero or unknown keys reach the select
            // as given.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusNoneByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For the None status by NI code, failure arrives only as the exception below.
                blnRowsFound = false;

                // The caller gets the same SqlException object the select raised.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database failures also reach the caller as exceptions.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusNoneByFKLUNICode

        #region GetRowsForPayStatusOpenedByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay is a ref parameter, so the select may swap the caller's table as well as fill
            // it.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // When the Opened select by NI code fails, no flag comes back and rdtPay is left
                // as the select left it.
                blnRowsFound = false;

                // Callers can still catch this by its SqlException type.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other failures are passed on unchanged.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenedByFKLUNICode

        #region GetRowsForPayStatusOpenandPaidByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Open and Paid;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenandPaidByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The returned value is exactly the select's result. The initial true is overwritten
            // whenever the call returns.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenandPaidByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error in the Open and Paid lookup leaves as an exception and never as
                // false.
                blnRowsFound = false;

                // The error numbers on the SqlException stay readable by the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other exception also goes up to the caller.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenandPaidByFKLUNICode

        #region GetRowsForPayStatusClosedByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Closed;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusClosedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select call is guarded. Building the adapter happens above, outside these
            // handlers.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusClosedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // The Closed lookup by NI code reports a database failure only through this
                // exception.
                blnRowsFound = false;

                // The same SqlException object reaches the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions from the select are rethrown too.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusClosedByFKLUNICode

        #region GetRowsForPayStatusSupersededByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Superseded;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSupersededByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The NI code key goes to the select without any check in this layer.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSupersededByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // If the Superseded select fails, the caller gets the exception and no return
                // value.
                blnRowsFound = false;

                // Its SqlException type is kept, so database errors can be handled apart.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database errors propagate the same way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSupersededByFKLUNICode

        #region GetRowsForPayStatusSavedAndEmpChangedByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Employee Changed;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndEmpChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay passes by ref, so after the call the caller's variable may hold a table other
            // than the one passed in.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A failed Saved And Employee Changed select ends in this exception, not in false.
                blnRowsFound = false;

                // The caller receives the SqlException with its details.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // All other exceptions are passed on as well.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndEmpChangedByFKLUNICode

        #region GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Employee Pay Freq Changed;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The flag comes straight from the select. Both failure paths throw, so no default
            // value is returned.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // Database failure in the Saved And Employee Pay Freq Changed lookup is reported
                // only by the exception.
                blnRowsFound = false;

                // Rethrowing keeps the SqlException type for the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other errors from the select also reach the caller.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode

        #region GetRowsForPayStatusSavedAndPayParamChangedByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Payment Parameters Changed;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndPayParamChangedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select sits inside the try. An error while building the adapter is not
            // handled here.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For the Saved And Payment Parameters Changed lookup, a database error leaves as
                // this exception.
                blnRowsFound = false;

                // The caller gets the same SqlException object.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other exception follows the same path.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndPayParamChangedByFKLUNICode

        #region GetRowsForPayStatusOpenedandBackProcessedByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened and Back Processed;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedandBackProcessedByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // vintFK is passed on unchanged, so any integer, including zero, reaches the select.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // When the Opened and Back Processed select fails, no flag is returned and rdtPay
                // is left as the select left it.
                blnRowsFound = false;

                // Callers can still catch the SqlException by type.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database failures are rethrown as well.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusOpenedandBackProcessedByFKLUNICode

        #region GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode

        /// <summary>
        /// Method for selecting all records
        /// where Status Pay Period Next Not Advance;
        /// for a given FKLUNICode
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The returned flag is the select's own answer for this status and NI code.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error for Pay Period Next Not Advance leaves as an exception, never
                // as false.
                blnRowsFound = false;

                // The SqlException details stay available to the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // All other exceptions from the select are passed on.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode

        #region GetRowsForPayStatusNoneByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status None;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusNoneByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // vintFK is a payment-method key handed on unchecked. Zero or unknown keys reach the
            // select as given.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusNoneByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For the None status by payment method, failure is signalled only by this
                // exception.
                blnRowsFound = false;

                // The caller receives the same SqlException the select raised.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions also leave the method this way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusNoneByFKLUPaymentMethod

        #region GetRowsForPayStatusOpenedByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay is passed by ref, so the select may replace the caller's table rather than
            // only add rows to it.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A failed Opened select by payment method returns nothing to the caller but this
                // exception.
                blnRowsFound = false;

                // Rethrowing keeps its SqlException type.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other failure is rethrown as well.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenedByFKLUPaymentMethod

        #region GetRowsForPayStatusOpenandPaidByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Open and Paid;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenandPaidByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The value returned is always the select's own flag. The true set at the top never
            // survives a completed call.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenandPaidByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // The Open and Paid lookup reports a database failure only through this exception.
                blnRowsFound = false;

                // Error numbers on the SqlException remain readable by the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions propagate in the same way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenandPaidByFKLUPaymentMethod

        #region GetRowsForPayStatusClosedByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Closed;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusClosedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select is guarded. The adapter constructor runs above this block.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusClosedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // If the Closed select by payment method fails, the caller gets this exception and
                // no flag.
                blnRowsFound = false;

                // The same SqlException object goes up.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database errors are passed on too.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusClosedByFKLUPaymentMethod

        #region GetRowsForPayStatusSupersededByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Superseded;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSupersededByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The payment-method key goes to the select without any range or zero check here.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSupersededByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error in the Superseded lookup leaves as an exception rather than
                // false.
                blnRowsFound = false;

                // Callers can still catch it as SqlException.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other exception also reaches the caller.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSupersededByFKLUPaymentMethod

        #region GetRowsForPayStatusSavedAndEmpChangedByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Employee Changed;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay is a ref parameter, so the caller's variable may point to a new table after
            // the call.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For the Saved And Employee Changed lookup, failure arrives only as this
                // exception.
                blnRowsFound = false;

                // The SqlException keeps its database details on the way up.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other failures from the select are rethrown as well.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndEmpChangedByFKLUPaymentMethod

        #region GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Employee Pay Freq Changed;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The flag returned is exactly the select's result. Every failure path throws instead
            // of returning.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A failed Saved And Employee Pay Freq Changed select produces no return value.
                blnRowsFound = false;

                // The caller receives the same SqlException object.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // All other exceptions follow the same path.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod

        #region GetRowsForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Payment Parameters Changed;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select sits inside the try, so constructor failures of the adapter are not
            // handled here.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // Database failure in the Saved And Payment Parameters Changed lookup is reported
                // only by the exception.
                blnRowsFound = false;

                // Its SqlException type is kept for the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions are passed on too.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod

        #region GetRowsForPayStatusOpenedandBackProcessedByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened and Back Processed;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // vintFK is passed on as given, so zero, negative or unknown keys reach the select.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // When the Opened and Back Processed select fails, rdtPay stays as the select left
                // it and no flag is returned.
                blnRowsFound = false;

                // The caller can still handle this as a SqlException.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database failures leave the same way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusOpenedandBackProcessedByFKLUPaymentMethod

        #region GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod

        /// <summary>
        /// Method for selecting all records
        /// where Status Pay Period Next Not Advance;
        /// for a given FKLUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The returned flag is the select's own answer for this status and payment method.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error for Pay Period Next Not Advance ends in this exception, never
                // in false.
                blnRowsFound = false;

                // Error details on the SqlException stay available.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other exception from the select is rethrown.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod

        #region GetRowsForPayStatusNoneByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status None;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusNoneByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // vintFK is a back-processing key passed on unchecked. Zero or unknown keys reach the
            // select as given.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusNoneByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For the None status by this back-processing link, failure arrives only as the
                // exception.
                blnRowsFound = false;

                // The same SqlException object reaches the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions also propagate.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusNoneByFKPayBackProcessFirst

        #region GetRowsForPayStatusOpenedByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay is passed by ref, so the select may hand back a different table in the
            // caller's variable.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A failed Opened select by this link returns no flag. The caller gets this
                // exception.
                blnRowsFound = false;

                // Rethrowing keeps the SqlException type for separate handling.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database errors follow the same path.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenedByFKPayBackProcessFirst

        #region GetRowsForPayStatusOpenandPaidByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Open and Paid;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenandPaidByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The returned value is always the select's result. The opening true is overwritten
            // before any return.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // The Open and Paid lookup reports database failure only through this exception.
                blnRowsFound = false;

                // The caller can still read the SqlException error numbers.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions are passed on as well.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenandPaidByFKPayBackProcessFirst

        #region GetRowsForPayStatusClosedByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Closed;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusClosedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select call is guarded. The adapter is built above, outside these handlers.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusClosedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // If the Closed select fails, the caller receives this exception and no return
                // value.
                blnRowsFound = false;

                // The SqlException goes up unchanged in type.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other failure is rethrown too.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusClosedByFKPayBackProcessFirst

        #region GetRowsForPayStatusSupersededByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Superseded;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSupersededByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The back-processing key reaches the select without a range or zero check here.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSupersededByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error in the Superseded lookup leaves as an exception rather than
                // false.
                blnRowsFound = false;

                // The same SqlException object reaches the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other errors from the select propagate the same way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSupersededByFKPayBackProcessFirst

        #region GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Employee Changed;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay is a ref parameter, so the caller's variable may refer to a new table after
            // this call.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For Saved And Employee Changed, failure is signalled only by this exception.
                blnRowsFound = false;

                // Callers can still catch it as SqlException.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // All other exceptions are passed on too.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst

        #region GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Employee Pay Freq Changed;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The flag returned is exactly the select's result, since each failure path throws.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A failed Saved And Employee Pay Freq Changed select yields no return value.
                blnRowsFound = false;

                // The SqlException keeps its database details for the caller.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions follow the same path.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst

        #region GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Saved And Payment Parameters Changed;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select is inside the try. An adapter constructor failure is not handled
            // here.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // Database failure in the Saved And Payment Parameters Changed lookup arrives only
                // as the exception.
                blnRowsFound = false;

                // The caller gets the same SqlException object.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other exception is rethrown as well.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst

        #region GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened and Back Processed;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // vintFK is handed on as given, so zero or unknown back-processing keys reach the
            // select.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // When the Opened and Back Processed select fails, no flag comes back and rdtPay
                // is left as the select left it.
                blnRowsFound = false;

                // Rethrowing keeps the SqlException type.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database failures leave the same way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst

        #region GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst

        /// <summary>
        /// Method for selecting all records
        /// where Status Pay Period Next Not Advance;
        /// for a given FKPayBackProcessFirst
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The returned flag is the select's own answer for this status and back-processing
            // link.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error for Pay Period Next Not Advance ends in this exception, never
                // in false.
                blnRowsFound = false;

                // Error numbers on the SqlException remain readable.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions from the select are passed on.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }

        #endregion GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst

        #region GetRowsForPayStatusNoneByFKPayBackProcessPrevious

        /// <summary>
        /// Method for selecting all records
        /// where Status None;
        /// for a given FKPayBackProcessPrevious
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusNoneByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // vintFK is the previous back-processing key, passed on unchecked. Zero or unknown
            // keys reach the select as given.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusNoneByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // For the None status by previous link, failure arrives only as this exception.
                blnRowsFound = false;

                // The caller receives the same SqlException object.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions also propagate.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusNoneByFKPayBackProcessPrevious

        #region GetRowsForPayStatusOpenedByFKPayBackProcessPrevious

        /// <summary>
        /// Method for selecting all records
        /// where Status Opened;
        /// for a given FKPayBackProcessPrevious
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // rdtPay goes by ref, so the select may replace the caller's table as well as fill it.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenedByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A failed Opened select by previous link returns no flag. The caller gets the
                // exception.
                blnRowsFound = false;

                // Callers can still catch this by its SqlException type.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Non-database errors are rethrown too.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenedByFKPayBackProcessPrevious

        #region GetRowsForPayStatusOpenandPaidByFKPayBackProcessPrevious

        /// <summary>
        /// Method for selecting all records
        /// where Status Open and Paid;
        /// for a given FKPayBackProcessPrevious
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusOpenandPaidByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The returned value is always the select's own flag. Both failure paths throw instead
            // of returning.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // The Open and Paid lookup by previous link reports database failure only as this
                // exception.
                blnRowsFound = false;

                // The SqlException keeps its database details.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Any other exception follows the same path.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusOpenandPaidByFKPayBackProcessPrevious

        #region GetRowsForPayStatusClosedByFKPayBackProcessPrevious

        /// <summary>
        /// Method for selecting all records
        /// where Status Closed;
        /// for a given FKPayBackProcessPrevious
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusClosedByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // Only the select call is guarded. The adapter constructed above is outside these
            // handlers.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusClosedByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // If the Closed select by previous link fails, the caller gets this exception and
                // no return value.
                blnRowsFound = false;

                // The same SqlException object goes up.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other failures are passed on as well.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusClosedByFKPayBackProcessPrevious

        #region GetRowsForPayStatusSupersededByFKPayBackProcessPrevious

        /// <summary>
        /// Method for selecting all records
        /// where Status Superseded;
        /// for a given FKPayBackProcessPrevious
        /// </summary>
        /// <param name="vintFK">Integer value of a Foreign Key</param>
        /// <param name="rdtPay">ref Strongly Typed DataTable with values from the SELECT</param>
        /// <returns>boolean value of success or failure</returns>
        public Boolean GetRowsForPayStatusSupersededByFKPayBackProcessPrevious(int vintFK, ref dstPay.tblPayDataTable rdtPay)
        {
            //Anticipate a successful select
            Boolean blnRowsFound = true;

            //Declare the table adapter
            clsDALPay objClsDALPay = new clsDALPay();

            // The previous-link key reaches the select without any check in this layer.
            try
            {
                //Assign the result of the select method
                blnRowsFound = objClsDALPay.SelectPayForPayStatusSupersededByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (System.Data.SqlClient.SqlException err)
            {
                // A database error in the Superseded lookup by previous link leaves as an
                // exception rather than false.
                blnRowsFound = false;

                // Callers can still handle it as SqlException.
                throw err;
            }
            catch (Exception err)
            {
                blnRowsFound = false;

                // Other exceptions from the select propagate the same way.
                throw err;
            }

            //Tell The UI what happened
            return blnRowsFound;
        }
        #endregion GetRowsForPayStatusSupersededByFKPayBackProcessPrevious

        #endregion GetRows functions
    }
}
