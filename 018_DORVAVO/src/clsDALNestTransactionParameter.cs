/*
 * Builds the stored-procedure parameter list for inserting or updating one NEST transaction row.
 * The row records a request's status, HTTP code, acknowledgement IDs, error details, tax period,
 * amount and submission file. For Update the key is added first as @lngPK; for Insert it is left
 * out. Each remaining column is tested with IsNull and replaced by a type default when null,
 * because the typed row properties throw StrongTypingException on DBNull: integers become 0, the
 * amount 0d, dates clsDefaultColumnValues.dtm_DEFAULT_VALUE and text an empty string. Since every
 * catch rethrows, the method returns true whenever it returns.
 */
using System;
using System.Data;
using System.Data.SqlClient;


using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary> 
    /// Summary description for clsDALNestTransactionParameter</summary> 
    internal class clsDALNestTransactionParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstNestTransaction.tblNestTransactionRow vdrNestTransaction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool bln_Result = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
				    // Only the Update case adds the key; the row's other values follow in the same
				    // order for both operations.
				    rcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vdrNestTransaction.lngPKNestTransaction;
                }
                if (vdrNestTransaction.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrNestTransaction.lngFKCompany;
                    }
                // lngenmWebApiMethod goes out as its raw integer; a null becomes 0, which then
                // cannot be told apart from a stored value of 0.
                if (vdrNestTransaction.IsNull("lngenmWebApiMethod"))
                {
                    rcmd.Parameters.Add("@lngenmWebApiMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngenmWebApiMethod", SqlDbType.Int).Value = vdrNestTransaction.lngenmWebApiMethod;
                    }
                if (vdrNestTransaction.IsNull("lngenmStatus"))
                {
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vdrNestTransaction.lngenmStatus;
                    }
                // A null HTTP status code is sent as 0, a value outside the range of real HTTP
                // response codes, so it stays distinguishable from any actual response code.
                if (vdrNestTransaction.IsNull("lngHttpStatusCode"))
                {
                    rcmd.Parameters.Add("@lngHttpStatusCode", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngHttpStatusCode", SqlDbType.Int).Value = vdrNestTransaction.lngHttpStatusCode;
                    }
                if (vdrNestTransaction.IsNull("lngAcknowledgementId"))
                {
                    rcmd.Parameters.Add("@lngAcknowledgementId", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngAcknowledgementId", SqlDbType.Int).Value = vdrNestTransaction.lngAcknowledgementId;
                    }
                // A null expected completion time is sent as the shared default date, not NULL.
                // That date must lie within the 1753 to 9999 range of SqlDbType.DateTime for the
                // command to run.
                if (vdrNestTransaction.IsNull("dtmExpectedCompletionTime"))
                {
                    rcmd.Parameters.Add("@dtmExpectedCompletionTime", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                         rcmd.Parameters.Add("@dtmExpectedCompletionTime", SqlDbType.DateTime).Value = vdrNestTransaction.dtmExpectedCompletionTime;
                    }
                // The text columns use NVarChar without a size, so SqlClient sizes each parameter
                // from its value; an empty string goes out as zero-length text, not NULL.
                if (vdrNestTransaction.IsNull("strNestStatus"))
                {
                    rcmd.Parameters.Add("@strNestStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strNestStatus", SqlDbType.NVarChar).Value = vdrNestTransaction.strNestStatus;
                    }
                if (vdrNestTransaction.IsNull("strResultsUri"))
                {
                    rcmd.Parameters.Add("@strResultsUri", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strResultsUri", SqlDbType.NVarChar).Value = vdrNestTransaction.strResultsUri;
                    }
                if (vdrNestTransaction.IsNull("strErrorCode"))
                {
                    rcmd.Parameters.Add("@strErrorCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strErrorCode", SqlDbType.NVarChar).Value = vdrNestTransaction.strErrorCode;
                    }
                // The error message is the only string sent as NText, the large-text type; the
                // other strings here use NVarChar.
                if (vdrNestTransaction.IsNull("strErrorMessage"))
                {
                    rcmd.Parameters.Add("@strErrorMessage", SqlDbType.NText).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strErrorMessage", SqlDbType.NText).Value = vdrNestTransaction.strErrorMessage;
                    }
                if (vdrNestTransaction.IsNull("lngTaxPeriod"))
                {
                    rcmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngTaxPeriod", SqlDbType.Int).Value = vdrNestTransaction.lngTaxPeriod;
                    }
                // The amount goes out as Float, which SqlClient pairs with a .NET double. A null
                // amount becomes 0d, so a missing amount and a zero amount look the same.
                if (vdrNestTransaction.IsNull("dblTotalAmountPayable"))
                {
                    rcmd.Parameters.Add("@dblTotalAmountPayable", SqlDbType.Float).Value = 0d;
                }
                else
                {
                         rcmd.Parameters.Add("@dblTotalAmountPayable", SqlDbType.Float).Value = vdrNestTransaction.dblTotalAmountPayable;
                    }
                if (vdrNestTransaction.IsNull("strScheduleRefNumber"))
                {
                    rcmd.Parameters.Add("@strScheduleRefNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strScheduleRefNumber", SqlDbType.NVarChar).Value = vdrNestTransaction.strScheduleRefNumber;
                    }
                // The approve-for-payment acknowledgement ID follows the same null-to-0 rule as
                // lngAcknowledgementId, so 0 in either can mean that no ID was set on the row.
                if (vdrNestTransaction.IsNull("lngApproveForPaymentAckID"))
                {
                    rcmd.Parameters.Add("@lngApproveForPaymentAckID", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngApproveForPaymentAckID", SqlDbType.Int).Value = vdrNestTransaction.lngApproveForPaymentAckID;
                    }
                // dtmDateCreated comes from the row like the other columns. Nothing here fills in
                // the current time, so a row without a date is sent with the default date.
                if (vdrNestTransaction.IsNull("dtmDateCreated"))
                {
                    rcmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                         rcmd.Parameters.Add("@dtmDateCreated", SqlDbType.DateTime).Value = vdrNestTransaction.dtmDateCreated;
                    }
                // A null submission file name becomes an empty string, in the same way as the
                // other text columns.
                if (vdrNestTransaction.IsNull("strSubmissionFileName"))
                {
                    rcmd.Parameters.Add("@strSubmissionFileName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strSubmissionFileName", SqlDbType.NVarChar).Value = vdrNestTransaction.strSubmissionFileName;
                    }
                    
            }
            catch (SqlException Ex)
            {
                bln_Result = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                bln_Result = false;
                throw Ex;
            }

            return bln_Result;
            
        }
    }
}
