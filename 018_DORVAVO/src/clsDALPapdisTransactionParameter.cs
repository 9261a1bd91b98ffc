/*
 * Fills a stored-procedure command with the fields of one transaction row, one named parameter per
 * column, for the caller to run against its insert or update procedure. Each column is tested with
 * IsNull first, because reading a typed dataset property whose value is DBNull throws. A null is
 * replaced by a default of the parameter's type: 0 for integers, an empty string for text, and
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE for the date. The row key is sent as @lngPK only when
 * the operation is Update. Any exception is passed on to the caller, so a normal return yields
 * true.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	class clsDALPapdisTransactionParameter
		{
 		       public bool SetParameter(ref SqlCommand rcmd,dstPapdisTransaction.tblPapdisTransactionRow vdrPapdisTransaction,clsEnum.enmSQLOperation venmSQLOperation) 
                  {
	 			       bool blnOutcome = true;
				       try 
				       {
			                // Only Update adds @lngPK, read from lngPKPapdisTransaction; for
			                // Insert the key parameter is left off entirely.
			                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
					        {
					             rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value=  vdrPapdisTransaction.lngPKPapdisTransaction;
					        }
 
			                // Both URI columns follow the text rule: a null is sent as "" rather
			                // than as DBNull.
			                if (vdrPapdisTransaction.IsNull("strRequestURI"))
			                {
					             rcmd.Parameters.Add("@strRequestURI", System.Data.SqlDbType.NVarChar).Value=  "";
			                }
			                else
			                {
					             rcmd.Parameters.Add("@strRequestURI", System.Data.SqlDbType.NVarChar).Value=  vdrPapdisTransaction.strRequestURI;
			                }
			                if (vdrPapdisTransaction.IsNull("strResultsURI"))
			                {
					             rcmd.Parameters.Add("@strResultsURI", System.Data.SqlDbType.NVarChar).Value=  "";
			                }
			                else
			                {
					             rcmd.Parameters.Add("@strResultsURI", System.Data.SqlDbType.NVarChar).Value=  vdrPapdisTransaction.strResultsURI;
			                }
			                // A null status, HTTP status code, submission id or tax period is each
			                // sent as 0, so the receiving procedure cannot tell a missing value
			                // from a real zero; for example, a row with no HTTP status yet reaches
			                // the database with @lngHttpStatusCode = 0.
			                if (vdrPapdisTransaction.IsNull("lngenmStatus"))
			                {
					             rcmd.Parameters.Add("@lngenmStatus", System.Data.SqlDbType.Int).Value=  0;
			                }
			                else
			                {
					             rcmd.Parameters.Add("@lngenmStatus", System.Data.SqlDbType.Int).Value=  vdrPapdisTransaction.lngenmStatus;
			                }
			                if (vdrPapdisTransaction.IsNull("lngHttpStatusCode"))
			                {
					             rcmd.Parameters.Add("@lngHttpStatusCode", System.Data.SqlDbType.Int).Value=  0;
			                }
			                else
			                {
					             rcmd.Parameters.Add("@lngHttpStatusCode", System.Data.SqlDbType.Int).Value=  vdrPapdisTransaction.lngHttpStatusCode;
			                }
			                if (vdrPapdisTransaction.IsNull("lngSubmissionId"))
			                {
					             rcmd.Parameters.Add("@lngSubmissionId", System.Data.SqlDbType.Int).Value=  0;
			                }
			                else
			                {
					             rcmd.Parameters.Add("@lngSubmissionId", System.Data.SqlDbType.Int).Value=  vdrPapdisTransaction.lngSubmissionId;
			                }
			                // A date has no natural zero, so a null expected completion time is
			                // replaced with the shared default from clsDefaultColumnValues rather
			                // than sent as DBNull.
			                if (vdrPapdisTransaction.IsNull("dtmExpectedCompletionTime"))
			                {
					             rcmd.Parameters.Add("@dtmExpectedCompletionTime", System.Data.SqlDbType.DateTime).Value=  clsDefaultColumnValues.dtm_DEFAULT_VALUE;
			                }
			                else
			                {
					             rcmd.Parameters.Add("@dtmExpectedCompletionTime", System.Data.SqlDbType.DateTime).Value=  vdrPapdisTransaction.dtmExpectedCompletionTime;
			                }
			                // A null error code or message reaches the procedure as "", the same
			                // as a row that holds an empty string.
			                if (vdrPapdisTransaction.IsNull("strErrorCode"))
			                {
					             rcmd.Parameters.Add("@strErrorCode", System.Data.SqlDbType.NVarChar).Value=  "";
			                }
			                else
			                {
					             rcmd.Parameters.Add("@strErrorCode", System.Data.SqlDbType.NVarChar).Value=  vdrPapdisTransaction.strErrorCode;
			                }
			                if (vdrPapdisTransaction.IsNull("strErrorMessage"))
			                {
					             rcmd.Parameters.Add("@strErrorMessage", System.Data.SqlDbType.NVarChar).Value=  "";
			                }
			                else
			                {
					             rcmd.Parameters.Add("@strErrorMessage", System.Data.SqlDbType.NVarChar).Value=  vdrPapdisTransaction.strErrorMessage;
			                }
			                if (vdrPapdisTransaction.IsNull("lngTaxPeriod"))
			                {
					             rcmd.Parameters.Add("@lngTaxPeriod", System.Data.SqlDbType.Int).Value=  0;
			                }
			                else
			                {
					             rcmd.Parameters.Add("@lngTaxPeriod", System.Data.SqlDbType.Int).Value=  vdrPapdisTransaction.lngTaxPeriod;
			                }
				       }
               
				       catch (SqlException Exc) 
				       {
                            blnOutcome = false;
				            // The rethrow hands the original exception to the caller; blnOutcome
				            // is never returned on this path.
				            throw Exc;
				       }
				       catch (Exception Exc) 
				       {
                            blnOutcome = false;
					        throw Exc;
				       }
	 			       return blnOutcome;
                  }
 		}
}
