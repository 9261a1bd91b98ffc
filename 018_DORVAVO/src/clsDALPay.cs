/*
 * Reads and writes pay records through SQL Server stored procedures, with one procedure per
 * method. Most methods get a connection string from clsConnection and open their own
 * SqlConnection. Each then builds a stored-procedure SqlCommand and does one of three things with
 * the result: fills a typed DataTable that the caller passes by ref, reads a single scalar into a
 * ref argument, or counts the rows a statement changed. The bool result reports whether anything
 * came back or changed. SQL and other exceptions are rethrown so a higher layer can decide what
 * the user sees. The InsertRow and UpdateRow overloads that take a connection and a transaction
 * run on the caller's open connection, so several writes can commit or roll back together.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll;
using GalneRen.Generic.Constants;

namespace DORVAVO
{
    public partial class clsDALPay
    {
        /// <summary>
        /// Fills rdtPayMostPopularPayPeriod from spxSelectPayMostPopularPayPeriod, narrowed by
        /// whichever of the six filter ids are positive. Returns false when the table holds no rows
        /// afterwards. The table object is filled in place and never reassigned, so the caller
        /// reads the rows from the same instance it passed in.
        /// </summary>
        public bool SelectMostPopularPayPeriod(
                ref DORVAVO.Datasets.Extended.dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod
                , int vintFKLUPayFrequency
                , int vintFKCompany
                , int vintFKDivision
                , int vintFKDepartment
                , int vintFKLocation
                , int vintPKEmployee)
        {
            // The flag starts true and later steps can only clear it, never set it back. The
            // method therefore returns true only when the connection-string lookup and the row
            // check both pass.
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            try
            {
                clsConnection clsCon = new clsConnection();
                // GetConnectionString writes the string into strConnection through the ref
                // argument. Its bool return seeds blnSuccessful, so a false here stays false even
                // if the query then returns rows.
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                // The using block disposes the connection on every exit, including when an
                // exception leaves the try, so the explicit Close below runs only on the normal
                // path.
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    // strError holds the procedure name that becomes CommandText; the name must
                    // match the stored procedure in the database exactly.
                    strError = "spxSelectPayMostPopularPayPeriod";
                    cmd.CommandText = strError;
                    // Set the (select) paramater for the frequenze id if provided
                    if (vintFKLUPayFrequency > 0)
                    {
                        cmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = vintFKLUPayFrequency;
                    }
                    if (vintFKCompany > 0)
                    {
                        cmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vintFKCompany;
                    }
                    if (vintFKDivision > 0)
                    {
                        cmd.Parameters.Add("@lngFKDivision", System.Data.SqlDbType.Int).Value = vintFKDivision;
                    }
                    if (vintFKDepartment > 0)
                    {
                        cmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = vintFKDepartment;
                    }
                    if (vintFKLocation > 0)
                    {
                        cmd.Parameters.Add("@lngFKLocation", System.Data.SqlDbType.Int).Value = vintFKLocation;
                    }
                    if (vintPKEmployee > 0)
                    {
                        // The employee filter uses the @lngPKEmployee name, unlike the @lngFK…
                        // names of the other five; stored-procedure parameters bind by name, so
                        // each spelling must match the procedure's own.
                        cmd.Parameters.Add("@lngPKEmployee", System.Data.SqlDbType.Int).Value = vintPKEmployee;
                    }
                    cmd.Connection = cnn;
                    cnn.Open();
                    // DataTable.Load adds the reader's rows to whatever the table already holds,
                    // merging rows by primary key when the table defines one, rather than clearing
                    // it first.
                    rdtPayMostPopularPayPeriod.Load(cmd.ExecuteReader());
                    // Rows.Count covers every row in the table, including any that were there
                    // before the call. So false means the table is empty after loading, not merely
                    // that this query returned nothing.
                    if (rdtPayMostPopularPayPeriod.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                // Any non-SQL failure, such as a cast or a constraint error while loading, is
                // passed on too. Callers therefore see either a returned flag or an exception,
                // never a false flag for an error.
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads pay rows for one pay frequency id and tax period number through
        /// spxSelectByFKForPayByLUPayFrequencyAndTaxWM. Returns false when rdtPay ends up empty.
        /// </summary>
        public bool SelectByFKLUPayFrequencyAndTaxWM(int vintFK
                                                   , int vintTaxWM
                                                   , ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                // A false lookup result here is kept as the method's result, because the row check
                // further down only ever clears the flag.
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxSelectByFKForPayByLUPayFrequencyAndTaxWM";
                    cmd.CommandText = strError;
                    // Both values are always sent, unlike the filtered select above, so a zero id
                    // reaches the procedure as 0 rather than being left out.
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Parameters.Add("@lngTaxWM", System.Data.SqlDbType.Int).Value = vintTaxWM;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // Rows are added to rdtPay as it stands; rows already in the table count
                    // toward the emptiness check that follows.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Same inputs and flow as SelectByFKLUPayFrequencyAndTaxWM, but it calls
        /// spxSelectStatusClosedByFKLUPayFrequencyAndTaxWM, so the filtering on status belongs to
        /// that procedure.
        /// </summary>
        public bool SelectStatusClosedByFKLUPayFrequencyAndTaxWM(int vintFK
                                                               , int vintTaxWM
                                                               , ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxSelectStatusClosedByFKLUPayFrequencyAndTaxWM";
                    cmd.CommandText = strError;
                    // The parameter names @lngFK and @lngTaxWM match those of the non-status
                    // variant, so both procedures take the same call shape.
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Parameters.Add("@lngTaxWM", System.Data.SqlDbType.Int).Value = vintTaxWM;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    // An empty result gives false without any exception, so callers must treat
                    // false as "nothing found" rather than as an error.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Sets a pension-contribution submission status through
        /// spxUpdatePayPeriodPensionContributionSubmissionStatus, scoped by pension fund, pay
        /// frequency and tax period. Returns false when the procedure reports no rows changed.
        /// </summary>
        public bool UpdatePensionContributionSubmissionStatusByPensionFundAndFKLUPayFrequencyAndTaxWM(int vintFKPensionFund, int vintFKLUPayfrequency, int vintTaxWM, GalneRen.Payroll.Enums.SubmissionStatus venmSubmissionStatus)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            int intRowsUpdated = 0;
            try
            {
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxUpdatePayPeriodPensionContributionSubmissionStatus";
                    cmd.CommandText = strError;
                    cmd.Parameters.Add("@lngFKPensionFund", System.Data.SqlDbType.Int).Value = vintFKPensionFund;
                    cmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = vintFKLUPayfrequency;
                    cmd.Parameters.Add("@lngTaxWM", System.Data.SqlDbType.Int).Value = vintTaxWM;
                    // The cast sends the enum's underlying integer, so reordering or renumbering
                    // SubmissionStatus members changes the value that gets stored.
                    cmd.Parameters.Add("@lngenmContributionSubmissionStatus", System.Data.SqlDbType.Int).Value = (int)venmSubmissionStatus;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // ExecuteNonQuery returns the rows affected, or -1 when the server reports no
                    // count.
                    intRowsUpdated = cmd.ExecuteNonQuery();
                    // Only exactly zero counts as failure. For example, 3 updated rows give true,
                    // 0 give false, and -1 (no count reported) also gives true.
                    if (intRowsUpdated == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Sets the submission status for a whole company through
        /// spxUpdatePayPeriodPensionContributionSubmissionStatusByCompany, with the same
        /// zero-rows-means-false rule as the fund-scoped update.
        /// </summary>
        public bool UpdatePensionContributionSubmissionStatusByCompany(int lngFKCompany, GalneRen.Payroll.Enums.SubmissionStatus venmSubmissionStatus)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            int intRowsUpdated = 0;
            try
            {
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxUpdatePayPeriodPensionContributionSubmissionStatusByCompany";
                    cmd.CommandText = strError;
                    // The int argument is sent as @lngFKCompany; no other scoping value goes with
                    // it, so the procedure alone decides which pay periods of that company change.
                    cmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = lngFKCompany;
                    cmd.Parameters.Add("@lngenmContributionSubmissionStatus", System.Data.SqlDbType.Int).Value = (int)venmSubmissionStatus;
                    cmd.Connection = cnn;
                    cnn.Open();
                    intRowsUpdated = cmd.ExecuteNonQuery();
                    // If the status already matches, the procedure may still report rows, or none,
                    // depending on how it counts; the flag only reflects what ExecuteNonQuery
                    // returns.
                    if (intRowsUpdated == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Counts the company's closed pay records between two pay-period numbers through
        /// spxSelectCountPayRecordsClosedByCompany. The count is written to rintCountPayRecords,
        /// and the method returns false when the count is not positive.
        /// </summary>
        public bool SelectCountPayRecordsClosedByCompany(int vintPKCompany, int vintStartPayPeriod, int vintEndPayPeriod, ref int rintCountPayRecords)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxSelectCountPayRecordsClosedByCompany";
                    cmd.CommandText = strError;
                    // These parameters use the @int… prefix, unlike the @lng… names elsewhere
                    // here, because binding is by name and must follow this procedure's
                    // declarations.
                    cmd.Parameters.Add("@intPKCompany", System.Data.SqlDbType.Int).Value = vintPKCompany;
                    cmd.Parameters.Add("@intStartPayPeriod", System.Data.SqlDbType.Int).Value = vintStartPayPeriod;
                    cmd.Parameters.Add("@intEndPayPeriod", System.Data.SqlDbType.Int).Value = vintEndPayPeriod;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // ExecuteScalar returns the first column of the first row. The unboxing cast
                    // needs an int there, and if no row comes back the result is null and the cast
                    // throws, which the general catch rethrows.
                    rintCountPayRecords = (int)cmd.ExecuteScalar();
                    // The count is stored before this check, so the caller gets the number either
                    // way. For example, 12 gives true and 12, while 0 gives false and 0.
                    if (rintCountPayRecords <= 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads one employee's pay rows for a pay frequency and tax period through
        /// spxSelectPayByFKEmployeeAfterTaxPeriod. Returns false when rdtPay is empty afterwards.
        /// </summary>
        public bool SelectPayByFKEmployeeAfterTaxPeriod(int vintFKEmployee
                                                       , int vintFKLUPayFrequency
                                                       , int vintTaxWM
                                                       , ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxSelectPayByFKEmployeeAfterTaxPeriod";
                    cmd.CommandText = strError;
                    cmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vintFKEmployee;
                    // This procedure takes the frequency as @lngFKPayFrequency, not the
                    // @lngFKLUPayFrequency used by other calls in this class. Renaming either side
                    // breaks the call.
                    cmd.Parameters.Add("@lngFKPayFrequency", System.Data.SqlDbType.Int).Value = vintFKLUPayFrequency;
                    cmd.Parameters.Add("@lngTaxWM", System.Data.SqlDbType.Int).Value = vintTaxWM;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    // As with the other loaders, rows already in rdtPay before the call keep this
                    // check from returning false.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Loads pay rows through spxSelectPaySuperseededForEmployeeAndPayWM for an employee, pay
        /// frequency and pay period number. Returns false when rdtPay is empty afterwards.
        /// </summary>
        public bool SelectPaySuperseededForEmployeeAndPayWM(int vintFKEmployee
                                                          , int vintFKPayFrequency
                                                          , int vintPayWM
                                                          , ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxSelectPaySuperseededForEmployeeAndPayWM";
                    cmd.CommandText = strError;
                    // Parameters bind by name for a stored procedure, so adding @lngPayWM before
                    // @lngFKLUPayFrequency, against the method's argument order, has no effect on
                    // the call.
                    cmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vintFKEmployee;
                    cmd.Parameters.Add("@lngPayWM", System.Data.SqlDbType.Int).Value = vintPayWM;
                    cmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = vintFKPayFrequency;
                    cmd.Connection = cnn;
                    cnn.Open();
                    rdtPay.Load(cmd.ExecuteReader());
                    // A false result here only means no rows; it does not distinguish "employee
                    // unknown" from "nothing in that period".
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Reads the latest pay month period for a company from
        /// spxSelectLatestPayMonthPeriodByFKCompany into rintPayMonthPeriod. Returns false and
        /// writes 0 when the procedure returns no row.
        /// </summary>
        public bool SelectLatestPayMonthPeriodByFKCompany(int vintFKCompany, ref int rintPayMonthPeriod)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxSelectLatestPayMonthPeriodByFKCompany";
                    cmd.CommandText = strError;
                    // Only the company id is sent, so the procedure alone decides what "latest"
                    // means across that company's pay records.
                    cmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vintFKCompany;
                    cmd.Connection = cnn;
                    cnn.Open();

                    Object result = cmd.ExecuteScalar();
                    // ExecuteScalar yields null only when the result set has no rows. That case
                    // resets the ref argument to 0, so the caller never keeps a stale value from
                    // an earlier call.
                    if (result == null)
                    {
                        rintPayMonthPeriod = 0;
                        blnSuccessful = false;
                    }
                    else
                    {
                        // This branch assumes the procedure returns an int in the first column;
                        // any other type makes the unboxing cast throw, and the general catch
                        // rethrows it.
                        rintPayMonthPeriod = (int)cmd.ExecuteScalar();
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Reads the latest payslip date for a company and pay frequency from
        /// spxSelectLatestPayslipDateByFKCompanyByenmPayFrequency into rdtmLatestPayDate. Returns
        /// false when no row comes back.
        /// </summary>
        public bool SelectLatestPayslipDateByFKCompanyByenmPayFrequency(int vintFKCompany, GalneRen.Payroll.Enums.PayFrequency venmPayFrequency, ref DateTime rdtmLatestPayDate)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxSelectLatestPayslipDateByFKCompanyByenmPayFrequency";
                    cmd.CommandText = strError;
                    cmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vintFKCompany;
                    // The enum is sent to an Int parameter named @lngenm, so the number stored for
                    // each PayFrequency member is what the procedure compares against.
                    cmd.Parameters.Add("@lngenm", System.Data.SqlDbType.Int).Value = venmPayFrequency;
                    cmd.Connection = cnn;
                    cnn.Open();
                    Object result = cmd.ExecuteScalar();
                    // With no row, the date is set to clsDefaultColumnValues.dtm_DEFAULT_VALUE
                    // rather than left as passed, so callers can test the flag or compare against
                    // that constant.
                    if (result == null)
                    {
                        rdtmLatestPayDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                        blnSuccessful = false;
                    }
                    else
                    {
                        // Here the value already read into result is unboxed directly; the first
                        // column must be a datetime for this cast to succeed.
                        rdtmLatestPayDate = (DateTime)result;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads the check-tax rows for all employees from spxSelectCheckTaxForAllEmployees, with
        /// no parameters. Returns false when the table is empty afterwards.
        /// </summary>
        public bool SelectRowsForPayCheckTax(ref DORVAVO.Datasets.Extended.dstxPayCheckTax.spxSelectCheckTaxForAllEmployeesDataTable rdtPayCheckTax)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spxSelectCheckTaxForAllEmployees";
                    cmd.CommandText = strError;
                    cmd.Connection = cnn;
                    cnn.Open();

                    // The typed table's columns must line up with the procedure's result by name
                    // for Load to place values; unmatched result columns are added to the table as
                    // new columns.
                    rdtPayCheckTax.Load(cmd.ExecuteReader());
                    if (rdtPayCheckTax.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads one pay row by primary key through spSelect1Pay into rdtPay. Returns false when
        /// the table is empty afterwards, for example when the key does not exist.
        /// </summary>
        public bool SelectRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spSelect1Pay";
                    cmd.CommandText = strError;
                    // The key is sent as given, with no check, so 0 or a negative key is passed
                    // straight to the procedure and normally just yields no row.
                    cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                    cmd.Connection = cnn;
                    cnn.Open();

                    // If rdtPay already holds the same key and defines a primary key, Load merges
                    // into that row instead of adding a second copy.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                DataRow[] errors = rdtPay.GetErrors();
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads every pay row through spSelectAllPay into rdtPay, with no paging, so the whole
        /// table comes into memory at once.
        /// </summary>
        public bool SelectRows(ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spSelectAllPay";
                    cmd.CommandText = strError;
                    cmd.Connection = cnn;
                    cnn.Open();

                    rdtPay.Load(cmd.ExecuteReader());
                    // False here means the pay table, together with anything rdtPay held before,
                    // has no rows.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                DataRow[] errors = rdtPay.GetErrors();
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Deletes one pay row by primary key through spDelete1Pay. Returns false when nothing was
        /// deleted, such as for a key that does not exist.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            int intRowsDeleted = 0;
            try
            {
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spDelete1Pay";
                    cmd.CommandText = strError;
                    cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // A missing key shows up as 0 rows and a false result, not as an exception.
                    // Constraint violations raised by the database do arrive as SqlException.
                    intRowsDeleted = cmd.ExecuteNonQuery();
                    if (intRowsDeleted == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Deletes all pay rows through spDeleteAllPay, with no filter. Returns false when the
        /// table was already empty or the procedure reports 0 rows.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            int intRowsDeleted = 0;
            try
            {
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spDeleteAllPay";
                    cmd.CommandText = strError;
                    cmd.Connection = cnn;
                    cnn.Open();
                    // Rows are counted by ExecuteNonQuery, so a delete of 250 rows returns true
                    // and a delete of none returns false.
                    intRowsDeleted = cmd.ExecuteNonQuery();
                    if (intRowsDeleted == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Inserts vdrPay through spInsertPay on a connection of its own and writes the new primary
        /// key into rintPKRowJustInserted. It returns true whenever it returns at all, since only
        /// exceptions clear the flag.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            // The parameter helper is created before the try, so a failure in its constructor
            // propagates straight to the caller without passing through the catch blocks.
            clsDALPayParameter clsDALPayParameter = new clsDALPayParameter();
            try
            {
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    //** The first statement runs the INSERT statement. 
                    //** The second statement runs a SELECT SCOPE_IDENTITY statement that returns the generated identity. 
                    strError = "spInsertPay";
                    cmd.CommandText = strError;
                    // SetParameter fills cmd's parameters from vdrPay for the Insert operation;
                    // cmd is passed by ref so the helper works on this same command object.
                    clsDALPayParameter.SetParameter(ref cmd, vdrPay, clsEnum.enmSQLOperation.Insert);
                    cmd.Connection = cnn;
                    cnn.Open();
                    //** Returns the generated identity i.e. the (lngPK) to the calling module.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                    // Close runs after the key has been read, so the caller's ref argument is
                    // already set before the connection goes back to the pool.
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Inserts vdrPay through spInsertPay on the caller's open connection within the caller's
        /// transaction, and writes the new key into rintPKRowJustInserted. The caller owns opening
        /// the connection and committing or rolling back; this method does neither.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            string strError = "";
            clsDALPayParameter clsDALPayParameter = new clsDALPayParameter();
            try
            {
                // No connection needed - passed in as reference parameter.
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                //** The first statement runs the INSERT statement. 
                //** The second statement runs a SELECT SCOPE_IDENTITY statement that returns the generated identity. 
                strError = "spInsertPay";
                cmd.CommandText = strError;
                clsDALPayParameter.SetParameter(ref cmd, vdrPay, clsEnum.enmSQLOperation.Insert);
                // The connection is used as passed; it must already be open, because this overload
                // never calls Open.
                cmd.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending local transaction to
                // carry that transaction, otherwise execution throws. The key is then only durable
                // once the caller commits.
                cmd.Transaction = rtrn;
                //** Returns the generated identity i.e. the (lngPK) to the calling module.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Updates the pay row described by vdrPay through spUpdatePay on its own connection.
        /// Returns false when the procedure reports no rows changed, for example when the row's key
        /// matches nothing.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPay.tblPayRow vdrPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";
            int intRowsUpdated = 0;
            clsDALPayParameter clsDALPayParameter = new clsDALPayParameter();
            try
            {
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spUpdatePay";
                    cmd.CommandText = strError;
                    // The Update operation tells the shared SetParameter helper to build the
                    // update parameter set rather than the insert one.
                    clsDALPayParameter.SetParameter(ref cmd, vdrPay, clsEnum.enmSQLOperation.Update);
                    cmd.Connection = cnn;
                    cnn.Open();
                    //** Reeturns the number of rows affected to the calling module.
                    intRowsUpdated = cmd.ExecuteNonQuery();
                    // For example, 1 changed row gives true and 0 gives false, while -1 (no count
                    // reported) still gives true.
                    if (intRowsUpdated == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Updates vdrPay through spUpdatePay on the caller's open connection and transaction, so
        /// the change commits or rolls back with the caller's other work.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstPay.tblPayRow vdrPay, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            string strError = "";
            int intRowsUpdated = 0;
            clsDALPayParameter clsDALPayParameter = new clsDALPayParameter();
            try
            {
                // No connection needed - passed in as reference parameter.
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strError = "spUpdatePay";
                cmd.CommandText = strError;
                clsDALPayParameter.SetParameter(ref cmd, vdrPay, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                // Without this assignment the command would fail on a connection that has an
                // active local transaction, so both the connection and the transaction must be
                // set.
                cmd.Transaction = rtrn;
                //** Reeturns the number of rows affected to the calling module.
                intRowsUpdated = cmd.ExecuteNonQuery();
                // A zero count returns false but does not roll anything back; the caller decides
                // whether to commit or roll back the whole transaction.
                if (intRowsUpdated == 0)
                {
                    blnSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw;
            }
            catch (Exception)
            {
                // The bare throw rethrows the original exception with its stack trace intact,
                // leaving the transaction's fate to the caller.
                blnSuccessful = false;
                throw;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads pay rows for one employee id through spSelectByFKForPayByEmployee into rdtPay.
        /// Returns false when the table is empty afterwards.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spSelectByFKForPayByEmployee";
                    cmd.CommandText = strError;
                    // The id is sent unconditionally as @lngFK; a zero id is passed as 0 and
                    // normally yields no rows and a false result.
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();

                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                DataRow[] errors = rdtPay.GetErrors();
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads pay rows for one division id through spSelectByFKForPayByDivision, with the same
        /// flow and empty-table rule as SelectByFKEmployee.
        /// </summary>
        public bool SelectByFKDivision(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spSelectByFKForPayByDivision";
                    cmd.CommandText = strError;
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();

                    // Rows for several divisions can build up in one table if the caller reuses it
                    // across calls, since Load does not clear it first.
                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                DataRow[] errors = rdtPay.GetErrors();
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads pay rows for one department id through spSelectByFKForPayByDepartment into rdtPay.
        /// Returns false when the table is empty afterwards.
        /// </summary>
        public bool SelectByFKDepartment(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spSelectByFKForPayByDepartment";
                    cmd.CommandText = strError;
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();

                    rdtPay.Load(cmd.ExecuteReader());
                    // As in the other FK loaders, the check reads the table's total row count, not
                    // the count this procedure returned.
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                DataRow[] errors = rdtPay.GetErrors();
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
        /// <summary>
        /// Loads pay rows for one location id through spSelectByFKForPayByLocation into rdtPay.
        /// Returns false when the table is empty afterwards.
        /// </summary>
        public bool SelectByFKLocation(int vintFK, ref DORVAVO.Datasets.Standard.dstPay.tblPayDataTable rdtPay)
        {
            bool blnSuccessful = true;
            string strError = "";
            string strConnection = "";

            try
            {
                // Just get connection string - not needed on site.
                clsConnection clsCon = new clsConnection();
                blnSuccessful = clsCon.GetConnectionString(ref strConnection);
                using (SqlConnection cnn = new SqlConnection(strConnection))
                {
                    //** Prepare the query.
                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandType = CommandType.StoredProcedure;
                    strError = "spSelectByFKForPayByLocation";
                    cmd.CommandText = strError;
                    // Only the location id is passed; the procedure alone decides any period or
                    // status narrowing applied to the result.
                    cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                    cmd.Connection = cnn;
                    cnn.Open();

                    rdtPay.Load(cmd.ExecuteReader());
                    if (rdtPay.Rows.Count == 0)
                    {
                        blnSuccessful = false;
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlException)
            {
                // Do NOT display messages to user from here. 
                blnSuccessful = false;
                // Let layer higher up decide on a suitable friendly msg.
                throw sqlException;
            }
            catch (Exception genenalException)
            {
                DataRow[] errors = rdtPay.GetErrors();
                blnSuccessful = false;
                throw genenalException;
            }
            return blnSuccessful;
        }
    }
}
