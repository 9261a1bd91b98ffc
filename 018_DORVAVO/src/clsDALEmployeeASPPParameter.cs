/*
 * Fills a SqlCommand's parameter collection from one typed tblEmployeeASPP data row so that a
 * database procedure can insert or update that row; the method only adds parameters and never
 * executes the command. For an update the primary key is added first as @lngPK, then every other
 * column follows, each named after its column with an @ prefix. Any column that is null in the row
 * is sent as a fixed default for its SQL type instead of DBNull. Errors are not handled here but
 * rethrown to the caller.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
	/// <summary>
	/// Abstraction of the Data Table tblEmployeeASPP
	/// </summary>
	class clsDALEmployeeASPPParameter
	{
		#region Methods
			/// <summary>
			/// Build a sql parameter collection object with all parameters set ready for, the database procedures must also be updated
			/// </summary>
			/// <param name="rcmd">SQL Command Object that will use the parameter collection</param>
			/// <param name="vdrEmployeeASPP">The data row instance containing the data to use for the paramter values</param>
			/// <param name="venmSQLOperation">Determines which paramaters are completed i.e update or insert</param>
			/// <returns>Boolean, true parameter objects have been set</returns>
			public bool SetParameter(ref SqlCommand rcmd, dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, clsEnum.enmSQLOperation venmSQLOperation)
			{
					// Starts true and is returned unchanged on success; both catch blocks rethrow,
					// so a caller never receives false and must treat an exception as the failure
					// signal.
					bool blnRetVal = true;

					// If an exception is raised part way through, the parameters already added
					// stay on rcmd, because nothing removes them before the rethrow.
					try
					{
							// Only the Update operation gets the key; any other enmSQLOperation
							// value, such as Insert, skips @lngPK, so the insert procedure must
							// not expect that parameter.
							if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
							{
									// The key is read without a null check, so for an update the
									// row must already hold a value in lngPKEmployeeASPP.
									rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrEmployeeASPP.lngPKEmployeeASPP;
							}
							// Every column below uses the same pattern: IsNull is tested first so
							// the typed property is read only when the column has a value, and a
							// null column gets a default. Here a row with lngFKEmployee null sends
							// @lngFKEmployee = 0.
							if(vdrEmployeeASPP.IsNull("lngFKEmployee") == true )
							{
									rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
							}
							else
							{
									rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrEmployeeASPP.lngFKEmployee;
							}
							// Each null date column is sent as
							// clsDefaultColumnValues.dtm_DEFAULT_VALUE, the one default shared by
							// every DateTime parameter in this method, so the database receives
							// that value wherever the row had none.
							if(vdrEmployeeASPP.IsNull("dtmDOBorAdoptionCertIssued") == true )
							{
									rcmd.Parameters.Add("@dtmDOBorAdoptionCertIssued", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
							}
							else
							{
									rcmd.Parameters.Add("@dtmDOBorAdoptionCertIssued", System.Data.SqlDbType.DateTime).Value = vdrEmployeeASPP.dtmDOBorAdoptionCertIssued;
							}
							// A null flag is sent as false, so the procedure cannot tell a null
							// blnAdoption from an explicit false.
							if(vdrEmployeeASPP.IsNull("blnAdoption") == true )
							{
									rcmd.Parameters.Add("@blnAdoption", System.Data.SqlDbType.Bit).Value = false;
							}
							else
							{
									rcmd.Parameters.Add("@blnAdoption", System.Data.SqlDbType.Bit).Value = vdrEmployeeASPP.blnAdoption;
							}
							if(vdrEmployeeASPP.IsNull("dtmExpectedDateofBirthOrAdoption") == true )
							{
									rcmd.Parameters.Add("@dtmExpectedDateofBirthOrAdoption", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
							}
							else
							{
									rcmd.Parameters.Add("@dtmExpectedDateofBirthOrAdoption", System.Data.SqlDbType.DateTime).Value = vdrEmployeeASPP.dtmExpectedDateofBirthOrAdoption;
							}
							if(vdrEmployeeASPP.IsNull("dtmActualDateofBirthOrAdoption") == true )
							{
									rcmd.Parameters.Add("@dtmActualDateofBirthOrAdoption", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
							}
							else
							{
									rcmd.Parameters.Add("@dtmActualDateofBirthOrAdoption", System.Data.SqlDbType.DateTime).Value = vdrEmployeeASPP.dtmActualDateofBirthOrAdoption;
							}
							if(vdrEmployeeASPP.IsNull("dtmLeaveStartDate") == true )
							{
									rcmd.Parameters.Add("@dtmLeaveStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
							}
							else
							{
									rcmd.Parameters.Add("@dtmLeaveStartDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeASPP.dtmLeaveStartDate;
							}
							if(vdrEmployeeASPP.IsNull("dtmLeaveStopDate") == true )
							{
									rcmd.Parameters.Add("@dtmLeaveStopDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
							}
							else
							{
									rcmd.Parameters.Add("@dtmLeaveStopDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeASPP.dtmLeaveStopDate;
							}
							if(vdrEmployeeASPP.IsNull("blnSelfCertSlipProvided") == true )
							{
									rcmd.Parameters.Add("@blnSelfCertSlipProvided", System.Data.SqlDbType.Bit).Value = false;
							}
							else
							{
									rcmd.Parameters.Add("@blnSelfCertSlipProvided", System.Data.SqlDbType.Bit).Value = vdrEmployeeASPP.blnSelfCertSlipProvided;
							}
							// Null text columns become an empty string; these NVarChar parameters
							// are given no explicit size, so SqlClient takes the size from the
							// value passed.
							if(vdrEmployeeASPP.IsNull("strSurname") == true )
							{
									rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strSurname;
							}
							if(vdrEmployeeASPP.IsNull("strForenames") == true )
							{
									rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strForenames;
							}
							if(vdrEmployeeASPP.IsNull("strAddress1") == true )
							{
									rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strAddress1;
							}
							if(vdrEmployeeASPP.IsNull("strAddress2") == true )
							{
									rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strAddress2;
							}
							if(vdrEmployeeASPP.IsNull("strAddress3") == true )
							{
									rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strAddress3;
							}
							if(vdrEmployeeASPP.IsNull("strAddress4") == true )
							{
									rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strAddress4;
							}
							if(vdrEmployeeASPP.IsNull("strNINumber") == true )
							{
									rcmd.Parameters.Add("@strNINumber", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strNINumber", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strNINumber;
							}
							// Same date rule as above: a row with dtmSMPStartDate null sends the
							// shared default date, not DBNull.
							if(vdrEmployeeASPP.IsNull("dtmSMPStartDate") == true )
							{
									rcmd.Parameters.Add("@dtmSMPStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
							}
							else
							{
									rcmd.Parameters.Add("@dtmSMPStartDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeASPP.dtmSMPStartDate;
							}
							if(vdrEmployeeASPP.IsNull("dtmReturnToWorkDate") == true )
							{
									rcmd.Parameters.Add("@dtmReturnToWorkDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
							}
							else
							{
									rcmd.Parameters.Add("@dtmReturnToWorkDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeASPP.dtmReturnToWorkDate;
							}
							if(vdrEmployeeASPP.IsNull("strEmployersCompanyName") == true )
							{
									rcmd.Parameters.Add("@strEmployersCompanyName", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strEmployersCompanyName", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strEmployersCompanyName;
							}
							if(vdrEmployeeASPP.IsNull("strEmployerAddress1") == true )
							{
									rcmd.Parameters.Add("@strEmployerAddress1", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strEmployerAddress1", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strEmployerAddress1;
							}
							if(vdrEmployeeASPP.IsNull("strEmployerAddress2") == true )
							{
									rcmd.Parameters.Add("@strEmployerAddress2", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strEmployerAddress2", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strEmployerAddress2;
							}
							if(vdrEmployeeASPP.IsNull("strEmployerAddress3") == true )
							{
									rcmd.Parameters.Add("@strEmployerAddress3", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strEmployerAddress3", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strEmployerAddress3;
							}
							if(vdrEmployeeASPP.IsNull("strEmployerAddress4") == true )
							{
									rcmd.Parameters.Add("@strEmployerAddress4", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strEmployerAddress4", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strEmployerAddress4;
							}
							// The deceased flag and dtmDateOfDeath are sent independently; nothing
							// here requires a date when the flag is true, so a true flag with a
							// null date reaches the procedure as true plus the default date.
							if(vdrEmployeeASPP.IsNull("blnDeceased") == true )
							{
									rcmd.Parameters.Add("@blnDeceased", System.Data.SqlDbType.Bit).Value = false;
							}
							else
							{
									rcmd.Parameters.Add("@blnDeceased", System.Data.SqlDbType.Bit).Value = vdrEmployeeASPP.blnDeceased;
							}
							if(vdrEmployeeASPP.IsNull("dtmDateOfDeath") == true )
							{
									rcmd.Parameters.Add("@dtmDateOfDeath", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
							}
							else
							{
									rcmd.Parameters.Add("@dtmDateOfDeath", System.Data.SqlDbType.DateTime).Value = vdrEmployeeASPP.dtmDateOfDeath;
							}
							// A null adjustment type is sent as 0, the same default used for every
							// Int parameter in this method.
							if(vdrEmployeeASPP.IsNull("lngBasicPayAdjustmentType") == true )
							{
									rcmd.Parameters.Add("@lngBasicPayAdjustmentType", System.Data.SqlDbType.Int).Value = 0;
							}
							else
							{
									rcmd.Parameters.Add("@lngBasicPayAdjustmentType", System.Data.SqlDbType.Int).Value = vdrEmployeeASPP.lngBasicPayAdjustmentType;
							}
							// Float maps to the SQL float type, a double; a null row value is sent
							// as the double literal 0d, so a null average weekly earnings arrives
							// as 0.
							if(vdrEmployeeASPP.IsNull("dblAverageWeeklyEarnings") == true )
							{
									rcmd.Parameters.Add("@dblAverageWeeklyEarnings", System.Data.SqlDbType.Float).Value = 0d;
							}
							else
							{
									rcmd.Parameters.Add("@dblAverageWeeklyEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeASPP.dblAverageWeeklyEarnings;
							}
							if(vdrEmployeeASPP.IsNull("dblLELOfCurrentTaxYear") == true )
							{
									rcmd.Parameters.Add("@dblLELOfCurrentTaxYear", System.Data.SqlDbType.Float).Value = 0d;
							}
							else
							{
									rcmd.Parameters.Add("@dblLELOfCurrentTaxYear", System.Data.SqlDbType.Float).Value = vdrEmployeeASPP.dblLELOfCurrentTaxYear;
							}
							// Parameters are matched to the procedure by name, so the postcodes
							// can be added here rather than next to the address lines, but each
							// name must match the procedure's parameter exactly.
							if(vdrEmployeeASPP.IsNull("strPostCode") == true )
							{
									rcmd.Parameters.Add("@strPostCode", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strPostCode", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strPostCode;
							}
							if(vdrEmployeeASPP.IsNull("strEmployerPostCode") == true )
							{
									rcmd.Parameters.Add("@strEmployerPostCode", System.Data.SqlDbType.NVarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strEmployerPostCode", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeASPP.strEmployerPostCode;
							}
							// A row with lngLatestWeekNo null sends 0.
							if(vdrEmployeeASPP.IsNull("lngLatestWeekNo") == true )
							{
									rcmd.Parameters.Add("@lngLatestWeekNo", System.Data.SqlDbType.Int).Value = 0;
							}
							else
							{
									rcmd.Parameters.Add("@lngLatestWeekNo", System.Data.SqlDbType.Int).Value = vdrEmployeeASPP.lngLatestWeekNo;
							}
							// As with lngFKEmployee, a row with lngFKRTILog null sends
							// @lngFKRTILog = 0 rather than a null key.
							if(vdrEmployeeASPP.IsNull("lngFKRTILog") == true )
							{
									rcmd.Parameters.Add("@lngFKRTILog", System.Data.SqlDbType.Int).Value = 0;
							}
							else
							{
									rcmd.Parameters.Add("@lngFKRTILog", System.Data.SqlDbType.Int).Value = vdrEmployeeASPP.lngFKRTILog;
							}
							// The only VarChar parameter here; unlike the NVarChar text parameters
							// it is non-Unicode, so changing its type must be matched in the
							// procedure's declaration.
							if(vdrEmployeeASPP.IsNull("strFPSStatus") == true )
							{
									rcmd.Parameters.Add("@strFPSStatus", System.Data.SqlDbType.VarChar).Value = "";
							}
							else
							{
									rcmd.Parameters.Add("@strFPSStatus", System.Data.SqlDbType.VarChar).Value = vdrEmployeeASPP.strFPSStatus;
							}
					}
					catch(SqlException e)
					{
							// This assignment cannot reach the caller because the throw that
							// follows leaves the method; SqlException is caught first, so it is
							// rethrown from here.
							blnRetVal = false;
							throw;
					}
					catch(Exception e)
					{
							// Catches everything other than SqlException, for example a failure
							// reading a row column, and rethrows it unchanged in the same way.
							blnRetVal = false;
							throw;
					}

					// Reached only when every Add succeeded, so the value returned here is always
					// true.
					return blnRetVal;
			}
		#endregion
  }
}
