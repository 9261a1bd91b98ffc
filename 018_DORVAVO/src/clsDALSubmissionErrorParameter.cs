/*
 * Copies a typed submission error row into a SqlCommand's stored-procedure parameters for an
 * insert or update. SetParameter adds @lngPK only for an update, then one parameter per data
 * column, replacing a null value with 0 or an empty string.
 */
using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace DORVAVO
{
	/// <summary>
	/// This is te parameter class for the DAL SubmissionError
	/// </summary>
	internal class clsDALSubmissionErrorParameter
	{
		/// <summary>
		/// Returns true or rethrows. The column names given to IsNull must exist in
		/// tblSubmissionError, or DataRow.IsNull throws.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, dstSubmissionError.tblSubmissionErrorRow vdrSubmissionError, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnSuccess = true;

			try 
			{
				// For an update, lngPKSubmissionError must be set, as the typed property throws on
				// a null column.
				if(venmSQLOperation == clsEnum.enmSQLOperation.Update) 
				{
					rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrSubmissionError.lngPKSubmissionError;	
				}
				if(!vdrSubmissionError.IsNull("lngFKSubmissionLink"))
				{
					rcmd.Parameters.Add("@lngFKSubmissionLink", System.Data.SqlDbType.Int).Value = vdrSubmissionError.lngFKSubmissionLink;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKSubmissionLink", System.Data.SqlDbType.Int).Value = (int)0;
				}
				if(!vdrSubmissionError.IsNull("strErrorCode"))
				{
					rcmd.Parameters.Add("@strErrorCode", System.Data.SqlDbType.NVarChar).Value = vdrSubmissionError.strErrorCode;
				}
				else
				{
					rcmd.Parameters.Add("@strErrorCode", System.Data.SqlDbType.NVarChar).Value = "";
				}
				if(!vdrSubmissionError.IsNull("strErrorMessage"))
				{
					// The message goes as NText, whereas the error code goes as NVarChar; a null
					// message is sent as an empty string.
					rcmd.Parameters.Add("@strErrorMessage", System.Data.SqlDbType.NText).Value = vdrSubmissionError.strErrorMessage;
				}
				else
				{
					rcmd.Parameters.Add("@strErrorMessage", System.Data.SqlDbType.NText).Value = "";
				}
				if(!vdrSubmissionError.IsNull("lngenmRelatedTable"))
				{
					rcmd.Parameters.Add("@lngenmRelatedTable", System.Data.SqlDbType.Int).Value = vdrSubmissionError.lngenmRelatedTable;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmRelatedTable", System.Data.SqlDbType.Int).Value = (int)0;
				}
				// A null resubmitted value is sent as 0, so the procedure receives the same value
				// for null and for 0.
				if(!vdrSubmissionError.IsNull("lngenmResubmitted"))
				{
					rcmd.Parameters.Add("@lngenmResubmitted", System.Data.SqlDbType.Int).Value = vdrSubmissionError.lngenmResubmitted;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmResubmitted", System.Data.SqlDbType.Int).Value = (int)0;
				}
			}
			catch(SqlException SQLex)
			{
				blnSuccess = false;
				throw SQLex;
			}
			catch(Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			//RETURN VALUE
			return blnSuccess;
		}
	}
}
