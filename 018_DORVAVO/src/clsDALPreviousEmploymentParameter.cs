/*
 * Copies the values of one previous employment row onto the parameters of a stored procedure
 * command that the caller builds and executes. The key parameter is added only for updates. Every
 * other column is checked with IsNull, and a fixed default replaces a null value, so the command
 * never carries DBNull for these columns. The method only adds parameters; it opens no connection
 * and runs nothing, so the caller must set the procedure name and connection and execute the
 * command afterwards.
 */
using DORVAVO;
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Declared without an access modifier, so this class is internal and can be used only from
    /// inside its own assembly.
    /// </summary>
    class clsDALPreviousEmploymentParameter
    {
        /// <summary>
        /// Appends one SqlParameter per column to rcmd, in a fixed order with the key first on
        /// updates. Nothing is cleared beforehand, so the parameters are added after any the
        /// command already holds. It returns true unless an exception is raised, and in that case
        /// the exception is rethrown instead of returning false.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstPreviousEmployment.tblPreviousEmploymentRow 
                                                    vdrPreviousEmployment, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                // Only the Update case adds @lngPK, taken from lngPKPreviousEmployment. For Insert
                // or any other enum value, no key parameter is added, and the switch falls through
                // to the column parameters.
                switch (venmSQLOperation)
                {
                case clsEnum.enmSQLOperation.Update:
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPreviousEmployment.lngPKPreviousEmployment;
                    break;
                }
                // A null foreign key is sent as 0 rather than DBNull. The procedure therefore
                // receives the same value for a missing employee as for the key 0 and cannot tell
                // the two apart.
                if (vdrPreviousEmployment.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPreviousEmployment.lngFKEmployee;
                }
                if (vdrPreviousEmployment.IsNull("lngFKTaxDistrict"))
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", SqlDbType.Int).Value = vdrPreviousEmployment.lngFKTaxDistrict;
                }
                if (vdrPreviousEmployment.IsNull("dtmDateLeft"))
                {
                    // A null leaving date becomes clsDefaultColumnValues.dtm_DEFAULT_VALUE.
                    // Whatever that value is, it must fit the SQL DateTime range, or the command
                    // fails when it executes.
                    rcmd.Parameters.Add("@dtmDateLeft", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateLeft", SqlDbType.DateTime).Value = vdrPreviousEmployment.dtmDateLeft;
                }
                if (vdrPreviousEmployment.IsNull("strTaxCode"))
                {
                    // Null text columns such as the tax code are sent as an empty string, so on
                    // the server a null and a blank entry look the same.
                    rcmd.Parameters.Add("@strTaxCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxCode", SqlDbType.NVarChar).Value = vdrPreviousEmployment.strTaxCode;
                }
                if (vdrPreviousEmployment.IsNull("blnCumulativeTaxBasis"))
                {
                    // Null flag columns are sent as false, so a row that never had the flag set
                    // reaches the procedure as if it had been cleared on purpose.
                    rcmd.Parameters.Add("@blnCumulativeTaxBasis", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCumulativeTaxBasis", SqlDbType.Bit).Value = vdrPreviousEmployment.blnCumulativeTaxBasis;
                }
                if (vdrPreviousEmployment.IsNull("blnStudentLoan"))
                {
                    rcmd.Parameters.Add("@blnStudentLoan", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStudentLoan", SqlDbType.Bit).Value = vdrPreviousEmployment.blnStudentLoan;
                }
                if (vdrPreviousEmployment.IsNull("strP453CorrelationID"))
                {
                    rcmd.Parameters.Add("@strP453CorrelationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP453CorrelationID", SqlDbType.NVarChar).Value = vdrPreviousEmployment.strP453CorrelationID;
                }
                if (vdrPreviousEmployment.IsNull("strP453Status"))
                {
                    rcmd.Parameters.Add("@strP453Status", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP453Status", SqlDbType.NVarChar).Value = vdrPreviousEmployment.strP453Status;
                }
                if (vdrPreviousEmployment.IsNull("blnPrinted"))
                {
                    rcmd.Parameters.Add("@blnPrinted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrinted", SqlDbType.Bit).Value = vdrPreviousEmployment.blnPrinted;
                }
                if (vdrPreviousEmployment.IsNull("strTaxRef"))
                {
                    rcmd.Parameters.Add("@strTaxRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxRef", SqlDbType.NVarChar).Value = vdrPreviousEmployment.strTaxRef;
                }
                if (vdrPreviousEmployment.IsNull("strEOYP45Part3Error"))
                {
                    rcmd.Parameters.Add("@strEOYP45Part3Error", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP45Part3Error", SqlDbType.NVarChar).Value = vdrPreviousEmployment.strEOYP45Part3Error;
                }
                // A null last pay period is sent as 0, the same as the other integer columns.
                if (vdrPreviousEmployment.IsNull("lngLastPayPeriod"))
                {
                    rcmd.Parameters.Add("@lngLastPayPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngLastPayPeriod", SqlDbType.Int).Value = vdrPreviousEmployment.lngLastPayPeriod;
                }
                if (vdrPreviousEmployment.IsNull("blnWeekly"))
                {
                    rcmd.Parameters.Add("@blnWeekly", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWeekly", SqlDbType.Bit).Value = vdrPreviousEmployment.blnWeekly;
                }
                if (vdrPreviousEmployment.IsNull("dblP11Tax"))
                {
                    // Null tax and pay amounts are sent as 0d through SqlDbType.Float. For
                    // example, a row with no dblP11Tax value arrives as 0 tax rather than as an
                    // unknown amount.
                    rcmd.Parameters.Add("@dblP11Tax", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblP11Tax", SqlDbType.Float).Value = vdrPreviousEmployment.dblP11Tax;
                }
                if (vdrPreviousEmployment.IsNull("blnNoPayUntilApril"))
                {
                    rcmd.Parameters.Add("@blnNoPayUntilApril", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNoPayUntilApril", SqlDbType.Bit).Value = vdrPreviousEmployment.blnNoPayUntilApril;
                }
                if (vdrPreviousEmployment.IsNull("dblP45Tax"))
                {
                    rcmd.Parameters.Add("@dblP45Tax", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblP45Tax", SqlDbType.Float).Value = vdrPreviousEmployment.dblP45Tax;
                }
                if (vdrPreviousEmployment.IsNull("dblP45GP"))
                {
                    rcmd.Parameters.Add("@dblP45GP", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblP45GP", SqlDbType.Float).Value = vdrPreviousEmployment.dblP45GP;
                }

            }
            catch (SqlException _e)
            {
                // Any exception raised while the parameters are being added is passed on to the
                // caller. Some parameters may already have been added to rcmd by then.
                blnSuccess = false;
                throw _e;
            }
            catch (Exception _e)
            {
                blnSuccess = false;
                throw _e;
            }
            return blnSuccess;
        }
    }
}
