/*
 * Fills the parameter collection of a caller-supplied SqlCommand from one pension-payment-due
 * dataset row, so the command can run an insert or update stored procedure. The key parameter is
 * added only for an update. Every other column is copied when it holds a value. A null integer
 * column becomes 0, and a null date column becomes clsDefaultColumnValues.dtm_DEFAULT_VALUE. As a
 * result, the command never receives a DBNull from this method.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALPensionPaymentDueParameter
    {
        #region Methods...public
        /// <summary>
        /// Appends parameters to whatever rcmd already holds, so call it once per fresh command.
        /// The caller must set CommandText, Connection and execution.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Boolean.TrueString is "True", so this starts as true. Nothing later sets it false
            // without also throwing, so callers see true or an exception.
            bool blnSuccessfulOperation = Boolean.TrueString == "True";
            try
            {
                // Only the Update operation adds the key parameter. Insert and any other
                // enmSQLOperation value leave it out.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionPaymentDue.lngPKPensionPaymentDue;
                }

                // IsNull is checked by column name before the typed property is read. Reading a
                // typed dataset property on a null column throws, so the check must come first.
                if (vdrPensionPaymentDue.IsNull("lngFKGroup"))
                {
                    rcmd.Parameters.Add("@lngFKGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGroup", SqlDbType.Int).Value = vdrPensionPaymentDue.lngFKGroup;
                }
                if (vdrPensionPaymentDue.IsNull("lngenmPensionPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngenmPensionPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPensionPayFrequency", SqlDbType.Int).Value = vdrPensionPaymentDue.lngenmPensionPayFrequency;
                }
                if (vdrPensionPaymentDue.IsNull("lngFKBeneficiary"))
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = vdrPensionPaymentDue.lngFKBeneficiary;
                }
                // A null date becomes the shared default date rather than 0, because the parameter
                // is typed DateTime.
                if (vdrPensionPaymentDue.IsNull("dtmPaymentDueDate"))
                {
                    rcmd.Parameters.Add("@dtmPaymentDueDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPaymentDueDate", SqlDbType.DateTime).Value = vdrPensionPaymentDue.dtmPaymentDueDate;
                }

                if (vdrPensionPaymentDue.IsNull("lngTaxPeriod"))
                {
                    rcmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = vdrPensionPaymentDue.lngTaxPeriod;
                }

                if (vdrPensionPaymentDue.IsNull("dtmPRPStart"))
                {
                    rcmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = vdrPensionPaymentDue.dtmPRPStart;
                }

                if (vdrPensionPaymentDue.IsNull("dtmPRPEnd"))
                {
                    rcmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = vdrPensionPaymentDue.dtmPRPEnd;
                }

                if (vdrPensionPaymentDue.IsNull("lngenmPaymentStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPaymentStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPaymentStatus", SqlDbType.Int).Value = vdrPensionPaymentDue.lngenmPaymentStatus;
                }
            }
            catch (SqlException objSqlException)
            {
                // The flag is cleared and the exception is rethrown, so this method's return value
                // is never observed on failure.
                blnSuccessfulOperation = false;
                throw objSqlException;
            }
            catch (Exception ex)
            {
                blnSuccessfulOperation = false;
                throw ex;
            }
            return blnSuccessfulOperation;
        }

        #endregion
        #region Methods...private
        #endregion
    }
}
