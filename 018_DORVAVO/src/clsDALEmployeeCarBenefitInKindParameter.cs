/*
 * Copies each column of an employee car benefit-in-kind row into a named SqlParameter on a
 * caller's command, for an insert or update stored procedure. Each column is tested with IsNull
 * first, and a null is replaced by a fixed value: 0 for Int and Float parameters, an empty string
 * for NVarChar, false for Bit and clsDefaultColumnValues.dtm_DEFAULT_VALUE for DateTime. The
 * operation only decides whether the @lngPK key is added. The method returns true unless it
 * throws, and any exception is rethrown.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	/// <summary>
	/// Holds no state, so one instance can serve any number of calls.
	/// </summary>
	internal class clsDALEmployeeCarBenefitInKindParameter
	{

		/// <summary>
		/// Appends to rcmd without clearing its existing parameters. SqlClient matches stored
		/// procedure parameters by name, so the order of additions does not matter.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, clsEnum.enmSQLOperation venmSQLOperation)
		{

			bool functionReturnValue = false;
			functionReturnValue = true;
			try {
				// Only Update sends the row's lngPKEmployeeCarBenefitInKind as @lngPK. For Insert
				// no key parameter is added at all, so an insert procedure must not expect one.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKind;
				}
				// The IsNull test comes before each typed property read because a typed DataSet
				// row throws StrongTypingException when a null column is read through its
				// property. The string must match a column name in the table, since an unknown
				// name makes IsNull throw.
				if (vdrEmployeeCarBenefitInKind.IsNull("lngFKEmployee")) {
					// A missing employee link is sent as key 0, which the procedure receives as an
					// ordinary value, not as NULL.
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeCarBenefitInKind.lngFKEmployee;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("strMakeAndModel")) {
					rcmd.Parameters.Add("@strMakeAndModel", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strMakeAndModel", SqlDbType.NVarChar).Value = vdrEmployeeCarBenefitInKind.strMakeAndModel;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("strRegistrationNumber")) {
					rcmd.Parameters.Add("@strRegistrationNumber", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strRegistrationNumber", SqlDbType.NVarChar).Value = vdrEmployeeCarBenefitInKind.strRegistrationNumber;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dtmRegistrationDate")) {
					// Null dates become dtm_DEFAULT_VALUE from clsDefaultColumnValues rather than
					// DBNull, so every date parameter carries a value.
					rcmd.Parameters.Add("@dtmRegistrationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} else {
					rcmd.Parameters.Add("@dtmRegistrationDate", SqlDbType.DateTime).Value = vdrEmployeeCarBenefitInKind.dtmRegistrationDate;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dblCO2Emissions")) {
					// Float maps to a SQL float, matching the double held in the row. A null CO2
					// figure is sent as 0.
					rcmd.Parameters.Add("@dblCO2Emissions", SqlDbType.Float).Value = 0d;
				} else {
					rcmd.Parameters.Add("@dblCO2Emissions", SqlDbType.Float).Value = vdrEmployeeCarBenefitInKind.dblCO2Emissions;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("blnNoApprovedCO2EmissionsFigure")) {
					// Null flags are sent as false, so the procedure cannot tell null from false.
					rcmd.Parameters.Add("@blnNoApprovedCO2EmissionsFigure", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnNoApprovedCO2EmissionsFigure", SqlDbType.Bit).Value = vdrEmployeeCarBenefitInKind.blnNoApprovedCO2EmissionsFigure;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("lngEngineSize")) {
					rcmd.Parameters.Add("@lngEngineSize", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngEngineSize", SqlDbType.Int).Value = vdrEmployeeCarBenefitInKind.lngEngineSize;
				}
				// A null here becomes 0 like the other Int columns, so the procedure cannot tell 0
				// from a missing value.
				if (vdrEmployeeCarBenefitInKind.IsNull("lngenmFuelOrPowerType")) {
					rcmd.Parameters.Add("@lngenmFuelOrPowerType", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngenmFuelOrPowerType", SqlDbType.Int).Value = vdrEmployeeCarBenefitInKind.lngenmFuelOrPowerType;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dtmAvailableFrom")) {
					rcmd.Parameters.Add("@dtmAvailableFrom", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} else {
					rcmd.Parameters.Add("@dtmAvailableFrom", SqlDbType.DateTime).Value = vdrEmployeeCarBenefitInKind.dtmAvailableFrom;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dtmAvailableTo")) {
					rcmd.Parameters.Add("@dtmAvailableTo", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} else {
					rcmd.Parameters.Add("@dtmAvailableTo", SqlDbType.DateTime).Value = vdrEmployeeCarBenefitInKind.dtmAvailableTo;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dblListPrice")) {
					rcmd.Parameters.Add("@dblListPrice", SqlDbType.Float).Value = 0d;
				} else {
					rcmd.Parameters.Add("@dblListPrice", SqlDbType.Float).Value = vdrEmployeeCarBenefitInKind.dblListPrice;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dblAccessoriesPrice")) {
					rcmd.Parameters.Add("@dblAccessoriesPrice", SqlDbType.Float).Value = 0d;
				} else {
					rcmd.Parameters.Add("@dblAccessoriesPrice", SqlDbType.Float).Value = vdrEmployeeCarBenefitInKind.dblAccessoriesPrice;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dblCapitalContributions")) {
					rcmd.Parameters.Add("@dblCapitalContributions", SqlDbType.Float).Value = 0d;
				} else {
					rcmd.Parameters.Add("@dblCapitalContributions", SqlDbType.Float).Value = vdrEmployeeCarBenefitInKind.dblCapitalContributions;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dblAmountPaidForPrivateUse")) {
					rcmd.Parameters.Add("@dblAmountPaidForPrivateUse", SqlDbType.Float).Value = 0d;
				} else {
					rcmd.Parameters.Add("@dblAmountPaidForPrivateUse", SqlDbType.Float).Value = vdrEmployeeCarBenefitInKind.dblAmountPaidForPrivateUse;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("lngenmFreeFuelStatus")) {
					rcmd.Parameters.Add("@lngenmFreeFuelStatus", SqlDbType.Int).Value = 0;
				} else {
					rcmd.Parameters.Add("@lngenmFreeFuelStatus", SqlDbType.Int).Value = vdrEmployeeCarBenefitInKind.lngenmFreeFuelStatus;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dtmDateFreeFuelProvided")) {
					rcmd.Parameters.Add("@dtmDateFreeFuelProvided", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} else {
					rcmd.Parameters.Add("@dtmDateFreeFuelProvided", SqlDbType.DateTime).Value = vdrEmployeeCarBenefitInKind.dtmDateFreeFuelProvided;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dtmDateFreeFuelWithdrawn")) {
					rcmd.Parameters.Add("@dtmDateFreeFuelWithdrawn", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} else {
					rcmd.Parameters.Add("@dtmDateFreeFuelWithdrawn", SqlDbType.DateTime).Value = vdrEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawn;
				}
				// strCheckSum is passed through as stored in the row and is not computed here. A
				// null becomes an empty string.
				if (vdrEmployeeCarBenefitInKind.IsNull("strCheckSum")) {
					rcmd.Parameters.Add("@strCheckSum", SqlDbType.NVarChar).Value = "";
				} else {
					rcmd.Parameters.Add("@strCheckSum", SqlDbType.NVarChar).Value = vdrEmployeeCarBenefitInKind.strCheckSum;
				}
				// dtmCreated and dtmModified come from the row as well; this method does not stamp
				// the current time.
				if (vdrEmployeeCarBenefitInKind.IsNull("dtmCreated")) {
					rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} else {
					rcmd.Parameters.Add("@dtmCreated", SqlDbType.DateTime).Value = vdrEmployeeCarBenefitInKind.dtmCreated;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dtmModified")) {
					rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				} else {
					rcmd.Parameters.Add("@dtmModified", SqlDbType.DateTime).Value = vdrEmployeeCarBenefitInKind.dtmModified;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dblCashEquivalentOfCar")) {
					rcmd.Parameters.Add("@dblCashEquivalentOfCar", SqlDbType.Float).Value = 0d;
				} else {
					rcmd.Parameters.Add("@dblCashEquivalentOfCar", SqlDbType.Float).Value = vdrEmployeeCarBenefitInKind.dblCashEquivalentOfCar;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("dblCashEquivalentOfFuel")) {
					rcmd.Parameters.Add("@dblCashEquivalentOfFuel", SqlDbType.Float).Value = 0d;
				} else {
					rcmd.Parameters.Add("@dblCashEquivalentOfFuel", SqlDbType.Float).Value = vdrEmployeeCarBenefitInKind.dblCashEquivalentOfFuel;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("blnFreeFuelReinstated")) {
					rcmd.Parameters.Add("@blnFreeFuelReinstated", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnFreeFuelReinstated", SqlDbType.Bit).Value = vdrEmployeeCarBenefitInKind.blnFreeFuelReinstated;
				}
				if (vdrEmployeeCarBenefitInKind.IsNull("blnRTIFieldsUpdated")) {
					rcmd.Parameters.Add("@blnRTIFieldsUpdated", SqlDbType.Bit).Value = false;
				} else {
					rcmd.Parameters.Add("@blnRTIFieldsUpdated", SqlDbType.Bit).Value = vdrEmployeeCarBenefitInKind.blnRTIFieldsUpdated;
				}

			} catch (SqlException ex) {
				functionReturnValue = false;
				throw ex;
			} catch (Exception ex) {
				functionReturnValue = false;
				throw ex;
			}
			return functionReturnValue;

		}

	}
}
