///<summary>
///This is the data parameter (SQL) class for
///    the employeesharedpl table
///
///</summary>

using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields. It copies one shared parental leave row into named SqlClient parameters on
    /// a command that the caller builds and executes.
    /// </summary>
    internal class clsDALEmployeeSharedPLParameter
    {
        /// <summary>
        /// Adds one parameter per column, named "@" plus the column name. A DBNull column is sent
        /// as a default instead of NULL: 0 for Int, 0.0 for Float, false for Bit, "" for NVarChar,
        /// and clsDefaultColumnValues.dtm_DEFAULT_VALUE for every DateTime column. For example, a
        /// row with no dtmLeaveStopDate sends that shared constant. A second call on one command
        /// adds every name again.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // *** enmSQLOperation
            // Insert    'perform an SQL insert
            // Update    'perform an SQL update
            // Delete    'perform an SQL delete

            bool SetParameterRet = true;

            // An exception from any Add or row read ends the method at once. Parameters already
            // added stay in rcmd.
            try
            {
                // Only Update adds @lngPK, read from lngPKEmployeeSharedPL without a null check.
                // Insert, Delete and any other value add just the column parameters.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    //lngPKEmployeeSharedPL
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngPKEmployeeSharedPL;

                }
                //lngFKEmployee
                if (vdrEmployeeSharedPL.IsNull("lngFKEmployee"))
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngFKEmployee;
                //lngFKPartnerDetails
                if (vdrEmployeeSharedPL.IsNull("lngFKPartnerDetails"))
                    rcmd.Parameters.Add("@lngFKPartnerDetails", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKPartnerDetails", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngFKPartnerDetails;
                //dtmDOBorAdoptionCertIssued
                if (vdrEmployeeSharedPL.IsNull("dtmDOBorAdoptionCertIssued"))
                    rcmd.Parameters.Add("@dtmDOBorAdoptionCertIssued", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else
                    rcmd.Parameters.Add("@dtmDOBorAdoptionCertIssued", SqlDbType.DateTime).Value = vdrEmployeeSharedPL.dtmDOBorAdoptionCertIssued;
                //blnAdoption
                if (vdrEmployeeSharedPL.IsNull("blnAdoption"))
                    rcmd.Parameters.Add("@blnAdoption", SqlDbType.Bit).Value = false;
                else
                    rcmd.Parameters.Add("@blnAdoption", SqlDbType.Bit).Value = vdrEmployeeSharedPL.blnAdoption;
                //dtmExpectedDateofBirthOrAdoption
                if (vdrEmployeeSharedPL.IsNull("dtmExpectedDateofBirthOrAdoption"))
                    rcmd.Parameters.Add("@dtmExpectedDateofBirthOrAdoption", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else
                    rcmd.Parameters.Add("@dtmExpectedDateofBirthOrAdoption", SqlDbType.DateTime).Value = vdrEmployeeSharedPL.dtmExpectedDateofBirthOrAdoption;
                //dtmActualDateofBirthOrAdoption
                if (vdrEmployeeSharedPL.IsNull("dtmActualDateofBirthOrAdoption"))
                    rcmd.Parameters.Add("@dtmActualDateofBirthOrAdoption", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else
                    rcmd.Parameters.Add("@dtmActualDateofBirthOrAdoption", SqlDbType.DateTime).Value = vdrEmployeeSharedPL.dtmActualDateofBirthOrAdoption;
                //dtmLeaveStartDate
                if (vdrEmployeeSharedPL.IsNull("dtmLeaveStartDate"))
                    rcmd.Parameters.Add("@dtmLeaveStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else
                    rcmd.Parameters.Add("@dtmLeaveStartDate", SqlDbType.DateTime).Value = vdrEmployeeSharedPL.dtmLeaveStartDate;
                //dtmLeaveStopDate
                if (vdrEmployeeSharedPL.IsNull("dtmLeaveStopDate"))
                    rcmd.Parameters.Add("@dtmLeaveStopDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                else
                    rcmd.Parameters.Add("@dtmLeaveStopDate", SqlDbType.DateTime).Value = vdrEmployeeSharedPL.dtmLeaveStopDate;
                //blnDeclarationProvided
                if (vdrEmployeeSharedPL.IsNull("blnDeclarationProvided"))
                    rcmd.Parameters.Add("@blnDeclarationProvided", SqlDbType.Bit).Value = false;
                else
                    rcmd.Parameters.Add("@blnDeclarationProvided", SqlDbType.Bit).Value = vdrEmployeeSharedPL.blnDeclarationProvided;
                //lngBasicPayAdjustmentType
                if (vdrEmployeeSharedPL.IsNull("lngBasicPayAdjustmentType"))
                    rcmd.Parameters.Add("@lngBasicPayAdjustmentType", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngBasicPayAdjustmentType", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngBasicPayAdjustmentType;
                //dblAverageWeeklyEarnings
                if (vdrEmployeeSharedPL.IsNull("dblAverageWeeklyEarnings"))
                    rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = vdrEmployeeSharedPL.dblAverageWeeklyEarnings;
                //dblLELOfCurrentTaxYear
                if (vdrEmployeeSharedPL.IsNull("dblLELOfCurrentTaxYear"))
                    rcmd.Parameters.Add("@dblLELOfCurrentTaxYear", SqlDbType.Float).Value = 0.0;
                else
                    rcmd.Parameters.Add("@dblLELOfCurrentTaxYear", SqlDbType.Float).Value = vdrEmployeeSharedPL.dblLELOfCurrentTaxYear;
                //lngFKRTILog
                if (vdrEmployeeSharedPL.IsNull("lngFKRTILog"))
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrEmployeeSharedPL.lngFKRTILog;
                //strFPSStatus
                if (vdrEmployeeSharedPL.IsNull("strFPSStatus"))
                    rcmd.Parameters.Add("@strFPSStatus", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strFPSStatus", SqlDbType.NVarChar).Value = vdrEmployeeSharedPL.strFPSStatus;
            }
            catch (SqlException ex)
            {
                // The throw that follows prevents this false from ever reaching the caller.
                SetParameterRet = false;
                // Hands the SqlException object back to the caller.
                throw ex;
            }
            catch (Exception ex)
            {
                // Any other exception, such as the ArgumentException that IsNull raises for an
                // unknown column name, is handled the same way.
                SetParameterRet = false;
                // Rethrows it, so this method has no path that returns false.
                throw ex;
            }

            // Returns true only after every parameter has been added.
            return SetParameterRet;
        }
    }
}
