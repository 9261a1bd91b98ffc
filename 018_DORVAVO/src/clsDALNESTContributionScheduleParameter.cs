/*
 * Fills a stored-procedure command with the parameters for inserting or updating one NEST
 * contribution schedule row. Update adds the row key as @lngPK before the other values, and Insert
 * omits it. Every other column is checked with IsNull and replaced by a default when null, since
 * the typed row properties throw on DBNull. Integer keys and the payment status become 0, dates
 * become clsDefaultColumnValues.dtm_DEFAULT_VALUE, and the reference number becomes an empty
 * string. Exceptions are rethrown, so the boolean result is true whenever the method returns.
 */
using System;
using System.Data;
using System.Data.SqlClient;


using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary> 
    /// Summary description for clsDALNESTContributionScheduleParameter</summary> 
    internal class clsDALNESTContributionScheduleParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool bln_Result = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
				    rcmd.Parameters.Add("@lngPK",SqlDbType.Int).Value = vdrNESTContributionSchedule.lngPKNESTContributionSchedule;
                }
                // A null foreign key goes out as 0, the same value a row holding 0 would send, so
                // the procedure cannot tell the two apart.
                if (vdrNESTContributionSchedule.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrNESTContributionSchedule.lngFKCompany;
                    }
                if (vdrNESTContributionSchedule.IsNull("lngFKBeneficiary"))
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = vdrNESTContributionSchedule.lngFKBeneficiary;
                    }
                if (vdrNESTContributionSchedule.IsNull("lngFKPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vdrNESTContributionSchedule.lngFKPaymentSource;
                    }
                // Null dates are sent as the shared default from clsDefaultColumnValues. Whatever
                // that value is, it has to fall within the range SqlDbType.DateTime accepts (years
                // 1753 to 9999), or the command fails when executed.
                if (vdrNESTContributionSchedule.IsNull("dtmPRPStart"))
                {
                    rcmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                         rcmd.Parameters.Add("@dtmPRPStart", SqlDbType.DateTime).Value = vdrNESTContributionSchedule.dtmPRPStart;
                    }
                if (vdrNESTContributionSchedule.IsNull("dtmPRPEnd"))
                {
                    rcmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                         rcmd.Parameters.Add("@dtmPRPEnd", SqlDbType.DateTime).Value = vdrNESTContributionSchedule.dtmPRPEnd;
                    }
                if (vdrNESTContributionSchedule.IsNull("dtmPaymentDue"))
                {
                    rcmd.Parameters.Add("@dtmPaymentDue", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                         rcmd.Parameters.Add("@dtmPaymentDue", SqlDbType.DateTime).Value = vdrNESTContributionSchedule.dtmPaymentDue;
                    }
                // lngenmPaymentStatus is sent as a plain Int; any mapping of the number to a
                // status lies outside this method.
                if (vdrNESTContributionSchedule.IsNull("lngenmPaymentStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPaymentStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                         rcmd.Parameters.Add("@lngenmPaymentStatus", SqlDbType.Int).Value = vdrNESTContributionSchedule.lngenmPaymentStatus;
                    }
                // A null reference number becomes an empty string, which an NVarChar parameter
                // sends as zero-length text, not NULL.
                if (vdrNESTContributionSchedule.IsNull("strScheduleReferenceNumber"))
                {
                    rcmd.Parameters.Add("@strScheduleReferenceNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                         rcmd.Parameters.Add("@strScheduleReferenceNumber", SqlDbType.NVarChar).Value = vdrNESTContributionSchedule.strScheduleReferenceNumber;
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
