/*
 * Fills a caller's stored-procedure SqlCommand with parameters taken from one tblEmployeeSMP row,
 * adding the @lngPK key only when the operation is Update. Each column is checked with IsNull
 * before its typed property is read. Nulls are replaced with 0, 0.0, false or
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE, so no parameter is ever DBNull. Exceptions are
 * rethrown, so a normal return always yields true.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
	/// <summary>
	/// Summary description for clsDALEmployeeSMPParameter.
	/// </summary>
	internal class clsDALEmployeeSMPParameter
	{
		public clsDALEmployeeSMPParameter()
		{

		}

		public bool SetParameter(ref SqlCommand rcmd, dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, clsEnum.enmSQLOperation venmSQLOperation)
		{
			bool blnOk = true;

			try
			{
				// @lngPK comes from lngPKEmployeeSMP and is sent only for updates; insert commands
				// go without it.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeeSMP.lngPKEmployeeSMP;
				}

				if (vdrEmployeeSMP.IsNull("lngFKEmployee"))
				{
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeSMP.lngFKEmployee;
				}

				// A null date is replaced by the shared dtm_DEFAULT_VALUE constant, so every blank
				// date in the row arrives as that same value. The only way to spot a blank date
				// afterwards is to compare it with the constant.
				if (vdrEmployeeSMP.IsNull("dtmExpectedDate"))
				{
					rcmd.Parameters.Add("@dtmExpectedDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} 
				else
				{
					rcmd.Parameters.Add("@dtmExpectedDate", SqlDbType.DateTime).Value = vdrEmployeeSMP.dtmExpectedDate;
				}

				if (vdrEmployeeSMP.IsNull("dtmActualDate"))
				{
					rcmd.Parameters.Add("@dtmActualDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} 
				else
				{
					rcmd.Parameters.Add("@dtmActualDate", SqlDbType.DateTime).Value = vdrEmployeeSMP.dtmActualDate;
				}

				// Flags default to false when null, so an unset blnStillBirth is sent exactly like
				// an explicit false.
				if (vdrEmployeeSMP.IsNull("blnStillBirth"))
				{
					rcmd.Parameters.Add("@blnStillBirth", SqlDbType.Bit).Value = false;
				} 
				else
				{
					rcmd.Parameters.Add("@blnStillBirth", SqlDbType.Bit).Value = vdrEmployeeSMP.blnStillBirth;
				}

				if (vdrEmployeeSMP.IsNull("dtmPRIstart"))
				{
					rcmd.Parameters.Add("@dtmPRIstart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} 
				else
				{
					rcmd.Parameters.Add("@dtmPRIstart", SqlDbType.DateTime).Value = vdrEmployeeSMP.dtmPRIstart;
				}

				if (vdrEmployeeSMP.IsNull("dtmNotifiedLeaveStart"))
				{
					rcmd.Parameters.Add("@dtmNotifiedLeaveStart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} 
				else
				{
					rcmd.Parameters.Add("@dtmNotifiedLeaveStart", SqlDbType.DateTime).Value = vdrEmployeeSMP.dtmNotifiedLeaveStart;
				}

				if (vdrEmployeeSMP.IsNull("dtmSMPStop"))
				{
					rcmd.Parameters.Add("@dtmSMPStop", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} 
				else
				{
					rcmd.Parameters.Add("@dtmSMPStop", SqlDbType.DateTime).Value = vdrEmployeeSMP.dtmSMPStop;
				}

				if (vdrEmployeeSMP.IsNull("dblMAPaid"))
				{
					rcmd.Parameters.Add("@dblMAPaid", SqlDbType.Float).Value = 0.0;
				} 
				else
				{
					rcmd.Parameters.Add("@dblMAPaid", SqlDbType.Float).Value = vdrEmployeeSMP.dblMAPaid;
				}

				// lngBasicAdjustment is an Int parameter; a null becomes 0, the same number an
				// explicit 0 would send.
				if (vdrEmployeeSMP.IsNull("lngBasicAdjustment"))
				{
					rcmd.Parameters.Add("@lngBasicAdjustment", SqlDbType.Int).Value = 0;
				} 
				else
				{
					rcmd.Parameters.Add("@lngBasicAdjustment", SqlDbType.Int).Value = vdrEmployeeSMP.lngBasicAdjustment;
				}
				if (vdrEmployeeSMP.IsNull("dblAverageWeeklyEarnings"))
				{
					rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = 0.0;
				} 
				else
				{
					rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = vdrEmployeeSMP.dblAverageWeeklyEarnings;
				}
				if (vdrEmployeeSMP.IsNull("blnMATB1Provided"))
				{
					rcmd.Parameters.Add("@blnMATB1Provided", SqlDbType.Bit).Value = false;
				} 
				else
				{
					rcmd.Parameters.Add("@blnMATB1Provided", SqlDbType.Bit).Value = vdrEmployeeSMP.blnMATB1Provided;
				}
				if (vdrEmployeeSMP.IsNull("dblLEL"))
				{
					rcmd.Parameters.Add("@dblLEL", SqlDbType.Float).Value = 0.0;
				} 
				else
				{
					rcmd.Parameters.Add("@dblLEL", SqlDbType.Float).Value = vdrEmployeeSMP.dblLEL;
				}

				if (vdrEmployeeSMP.IsNull("lngLatestWeekNo"))
				{
					rcmd.Parameters.Add("@lngLatestWeekNo", SqlDbType.Int).Value = 0;
				} 
				else
				{
					rcmd.Parameters.Add("@lngLatestWeekNo", SqlDbType.Int).Value = vdrEmployeeSMP.lngLatestWeekNo;
				}
				// This date is added last. SqlClient binds stored-procedure parameters by name, so
				// the order of the Add calls does not have to match the procedure's parameter
				// list.
				if (vdrEmployeeSMP.IsNull("dtmNotifiedLeaveEnd"))
				{
					rcmd.Parameters.Add("@dtmNotifiedLeaveEnd", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} 
				else
				{
					rcmd.Parameters.Add("@dtmNotifiedLeaveEnd", SqlDbType.DateTime).Value = vdrEmployeeSMP.dtmNotifiedLeaveEnd;
				}

			}
			catch(SqlException exc)
			{
				// Any exception here is rethrown to the caller, leaving rcmd with only the
				// parameters added before the failure.
				blnOk = false;
				throw exc;
			}
			catch(System.Exception exc)
			{
				blnOk = false;
				throw exc;
			}

			return blnOk;
		}
	}
}
