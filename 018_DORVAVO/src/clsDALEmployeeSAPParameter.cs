/*
 * Copies one EmployeeSAP typed row into the parameters of a stored-procedure command owned by the
 * caller, so that an insert or update procedure can then be run with it. Each column is first
 * checked for DBNull by its column name. A null is replaced by a fixed default: 0 for integers,
 * 0.00 for floats and clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates, so no parameter is sent
 * as NULL. The key parameter @lngPK is added only for an update. The command is neither given a
 * connection nor executed here; the caller does both afterwards.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALEmployeeSAPParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnInsertMode = true;
            try
            {
                // Only an update needs the existing key; for Insert no @lngPK parameter is added
                // at all, so the insert procedure must not require one.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value=vdrEmployeeSAP.lngPKEmployeeSAP;
                }
                // The typed property (vdrEmployeeSAP.lngFKEmployee) throws StrongTypingException
                // when the column holds DBNull, so every column is tested with IsNull before it is
                // read. A null foreign key is sent as 0.
                if (vdrEmployeeSAP.IsNull("lngFKEmployee") == true )
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeeSAP.lngFKEmployee;
                }
                // A null date is sent as the shared default date value rather than DBNull, so the
                // stored procedure always receives a real DateTime in this parameter.
                if (vdrEmployeeSAP.IsNull("dtmMatchNotified") == true )
                {
                    rcmd.Parameters.Add("@dtmMatchNotified", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMatchNotified", SqlDbType.DateTime).Value = vdrEmployeeSAP.dtmMatchNotified;
                }
                if (vdrEmployeeSAP.IsNull("dtmExpectedDate") == true )
                {
                    rcmd.Parameters.Add("@dtmExpectedDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmExpectedDate", SqlDbType.DateTime).Value = vdrEmployeeSAP.dtmExpectedDate;
                }
                if (vdrEmployeeSAP.IsNull("dtmActualDate") == true )
                {
                    rcmd.Parameters.Add("@dtmActualDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmActualDate", SqlDbType.DateTime).Value = vdrEmployeeSAP.dtmActualDate;
                }
                if (vdrEmployeeSAP.IsNull("dtmNotifiedLeaveStart") == true )
                {
                    rcmd.Parameters.Add("@dtmNotifiedLeaveStart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmNotifiedLeaveStart", SqlDbType.DateTime).Value = vdrEmployeeSAP.dtmNotifiedLeaveStart;
                }
                if (vdrEmployeeSAP.IsNull("dtmSAPStop") == true )
                {
                    rcmd.Parameters.Add("@dtmSAPStop", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSAPStop", SqlDbType.DateTime).Value = vdrEmployeeSAP.dtmSAPStop;
                }
                if (vdrEmployeeSAP.IsNull("lngBasicAdjustment") == true )
                {
                    rcmd.Parameters.Add("@lngBasicAdjustment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBasicAdjustment", SqlDbType.Int).Value = vdrEmployeeSAP.lngBasicAdjustment;
                }
                // Float columns default to 0.00 when null, matching SqlDbType.Float.
                if (vdrEmployeeSAP.IsNull("dblAverageWeeklyEarnings") == true )
                {
                    rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAverageWeeklyEarnings", SqlDbType.Float).Value = vdrEmployeeSAP.dblAverageWeeklyEarnings;
                }
                if (vdrEmployeeSAP.IsNull("dblLEL") == true )
                {
                    rcmd.Parameters.Add("@dblLEL", SqlDbType.Float).Value = 0.00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLEL", SqlDbType.Float).Value = vdrEmployeeSAP.dblLEL;
                }
                if (vdrEmployeeSAP.IsNull("lngLatestWeekNo") == true )
                {
                    rcmd.Parameters.Add("@lngLatestWeekNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngLatestWeekNo", SqlDbType.Int).Value = vdrEmployeeSAP.lngLatestWeekNo;
                }
				// This column is added last, but because binding is by name the procedure sees it
				// like any other parameter.
				if (vdrEmployeeSAP.IsNull("dtmNotifiedLeaveEnd") == true )
                {
                    rcmd.Parameters.Add("@dtmNotifiedLeaveEnd", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmNotifiedLeaveEnd", SqlDbType.DateTime).Value = vdrEmployeeSAP.dtmNotifiedLeaveEnd;
                }

            }
            catch (SqlException sqlex)
            {
                blnInsertMode = false;
                throw(sqlex);
            }
            catch (Exception ex)
            {
                blnInsertMode = false;
                throw (ex);
            }
            // Reaching this line means every parameter was added.
            return blnInsertMode;
        }
    }
}
