/*
 * Copies one RTI-log-to-car-benefit link row from a typed dataset into the parameters of a
 * caller's SqlCommand, before an insert or update stored procedure runs. The key is added only for
 * updates. Every other column is always added: a null integer column is sent as 0, and a null
 * checksum is sent as an empty string.
 */
namespace DORVAVO {
	using System;
	using System.Data;
	using System.Data.SqlClient;

	using DORVAVO.Datasets.Standard;

    internal class clsDALRTILogToEmployeeCarBenefitInKindParameter {
        public bool SetParameter(ref SqlCommand rcmd, dstRTILogToEmployeeCarBenefitInKind.tblRTILogToEmployeeCarBenefitInKindRow vdrRTILogToEmployeeCarBenefitInKind, clsEnum.enmSQLOperation venmSQLOperation) {
            bool blnReturn = true;

            try {
                // For Insert, @lngPK is never added, so the two operations send parameter lists
                // that differ by one entry.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrRTILogToEmployeeCarBenefitInKind.lngPKRTILogToEmployeeCarBenefitInKind;
                }

                // The row is checked with IsNull first because reading a null column through a
                // typed row property throws. For example, a row with no log link sends
                // @lngFKRTILog = 0.
                if (vdrRTILogToEmployeeCarBenefitInKind.IsNull("lngFKRTILog")) {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrRTILogToEmployeeCarBenefitInKind.lngFKRTILog;
                }

                if (vdrRTILogToEmployeeCarBenefitInKind.IsNull("lngFKEmployeeCarBenefitInKind")) {
                    rcmd.Parameters.Add("@lngFKEmployeeCarBenefitInKind", SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKEmployeeCarBenefitInKind", SqlDbType.Int).Value = vdrRTILogToEmployeeCarBenefitInKind.lngFKEmployeeCarBenefitInKind;
                }

                if (vdrRTILogToEmployeeCarBenefitInKind.IsNull("strCheckSum")) {
                    // NVarChar is added without a size, so the length is taken from the value.
                    rcmd.Parameters.Add("@strCheckSum", SqlDbType.NVarChar).Value = "";
                } else {
                    rcmd.Parameters.Add("@strCheckSum", SqlDbType.NVarChar).Value = vdrRTILogToEmployeeCarBenefitInKind.strCheckSum;
                }

                if (vdrRTILogToEmployeeCarBenefitInKind.IsNull("lngFKPayCarBenefitInKind")) {
                    rcmd.Parameters.Add("@lngFKPayCarBenefitInKind", SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKPayCarBenefitInKind", SqlDbType.Int).Value = vdrRTILogToEmployeeCarBenefitInKind.lngFKPayCarBenefitInKind;
                }

            } catch (SqlException ex) {
                blnReturn = false;
                throw ex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }

            // This is true whenever no exception escapes; failures reach the caller as rethrown
            // exceptions, not as false.
            return blnReturn;
        }
    }
}
