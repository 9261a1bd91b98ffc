#region clsDALEndOfYearPayAEO
///****************************************************
/// clsDALEndOfYearPayAEOParameter_1718 is used to add a parameter to the sqlcommand structure via the stored procedure
/// parameter name the object
/// </summary>
/// <remarks>
///****************************************************
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
	#region clsDALEndOfYearPayAEOParameter
	/// <summary>
	/// Fills a SqlCommand's parameters from one tblEndOfYearPayAEO row and keeps no state between
	/// calls. It has no access modifier, so it is internal to its assembly.
	/// </summary>
	class clsDALEndOfYearPayAEOParameter
	{
		#region Methods
		///****************************************************
		/// clsDALEndOfYearPayAEOParameter.SetParameter
		///****************************************************
		//By ref the sqlcommand
		//By val the tblEndOfYearPayAEO row
		//By var the operation
		public bool SetParameter(ref SqlCommand rcmd, dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnFunctionReturn = true;
			try {
				//For an update, we need the primary key in the parameters
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					// Only Update adds @lngPK, taken from lngPKEndOfYearPayAEO. So an insert
					// command gets five parameters and an update command gets six.
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEndOfYearPayAEO.lngPKEndOfYearPayAEO;
				}
				//FKEmployeeAEO
				if (!vdrEndOfYearPayAEO.IsNull("lngFKEmployeeAEO")) {
					// IsNull is checked first because reading a typed column that holds DBNull
					// throws. A null column is sent as 0 instead, so the procedure cannot tell a
					// missing value from a real 0.
					rcmd.Parameters.Add("@lngFKEmployeeAEO", SqlDbType.Int).Value = vdrEndOfYearPayAEO.lngFKEmployeeAEO;
				} else {
					rcmd.Parameters.Add("@lngFKEmployeeAEO", SqlDbType.Int).Value = 0;
				}
				//BFLoanAmount
				if (!vdrEndOfYearPayAEO.IsNull("dblBFLoanAmount")) {
					rcmd.Parameters.Add("@dblBFLoanAmount", SqlDbType.Float).Value = vdrEndOfYearPayAEO.dblBFLoanAmount;
				} else {
					// 0d keeps the boxed value a double, which matches SqlDbType.Float. For
					// example, a row with no BF loan amount sends @dblBFLoanAmount as 0.0.
					rcmd.Parameters.Add("@dblBFLoanAmount", SqlDbType.Float).Value = 0d;
				}
				//BFLoanDeduction
				if (!vdrEndOfYearPayAEO.IsNull("dblBFLoanDeduction")) {
					rcmd.Parameters.Add("@dblBFLoanDeduction", SqlDbType.Float).Value = vdrEndOfYearPayAEO.dblBFLoanDeduction;
				} else {
					rcmd.Parameters.Add("@dblBFLoanDeduction", SqlDbType.Float).Value = 0d;
				}
				//CFDeficitAmount
				if (!vdrEndOfYearPayAEO.IsNull("dblCFDeficitAmount")) {
					rcmd.Parameters.Add("@dblCFDeficitAmount", SqlDbType.Float).Value = vdrEndOfYearPayAEO.dblCFDeficitAmount;
				} else {
					rcmd.Parameters.Add("@dblCFDeficitAmount", SqlDbType.Float).Value = 0d;
				}
				//CFPERAmount
				if (!vdrEndOfYearPayAEO.IsNull("dblCFPERAmount")) {
					rcmd.Parameters.Add("@dblCFPERAmount", SqlDbType.Float).Value = vdrEndOfYearPayAEO.dblCFPERAmount;
				} else {
					rcmd.Parameters.Add("@dblCFPERAmount", SqlDbType.Float).Value = 0d;
				}
			} catch (System.Data.SqlClient.SqlException e) {
				blnFunctionReturn = false;
				throw e;
			} catch (System.Exception e) {
				blnFunctionReturn = false;
				throw e;
			}
			// Returns true whenever every Add succeeds. Any exception is rethrown, so false never
			// reaches a caller.
			return blnFunctionReturn;
		}
		#endregion
	}
	#endregion
}
#endregion
