/*
 * Adds the parameters for one CompanyEmailMessage row to a caller's stored-procedure command:
 * @lngPK from lngPKCompanyEmailMessage only for an Update, then four integer columns. Each column
 * is checked with IsNull before its typed property is read. A null is sent as 0 rather than as a
 * database null, so the procedure cannot tell a missing value from a real 0. Exceptions are
 * rethrown, so a true result only means all parameters were added.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO {
    /// <summary>
    /// holds procedures to set sql parameters
    /// </summary>
    /// 
    /// <className>
    /// clsDALCompanyEmailMessageParameter
    /// </className>
    /// 
    internal class clsDALCompanyEmailMessageParameter {
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstCompanyEmailMessage.tblCompanyEmailMessageRow vdrCompanyEmailMessage, clsEnum.enmSQLOperation venmSQLOperation) {
            bool endm = true;

            try {
                // parameters sent for all queries
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCompanyEmailMessage.lngPKCompanyEmailMessage;
                }

                if (vdrCompanyEmailMessage.IsNull("lngFKCompany") == true) {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCompanyEmailMessage.lngFKCompany;
                }

                if (vdrCompanyEmailMessage.IsNull("lngFKEmailMessage") == true) {
                    rcmd.Parameters.Add("@lngFKEmailMessage", System.Data.SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKEmailMessage", System.Data.SqlDbType.Int).Value = vdrCompanyEmailMessage.lngFKEmailMessage;
                }

                // lngenmRecipient and lngenmFeatureAction are sent as plain Int values. Whatever
                // the row holds is passed through without any range check, and a null becomes 0.
                if (vdrCompanyEmailMessage.IsNull("lngenmRecipient") == true) {
                    rcmd.Parameters.Add("@lngenmRecipient", System.Data.SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngenmRecipient", System.Data.SqlDbType.Int).Value = vdrCompanyEmailMessage.lngenmRecipient;
                }

                if (vdrCompanyEmailMessage.IsNull("lngenmFeatureAction") == true) {
                    rcmd.Parameters.Add("@lngenmFeatureAction", System.Data.SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngenmFeatureAction", System.Data.SqlDbType.Int).Value = vdrCompanyEmailMessage.lngenmFeatureAction;
                }

            } catch (SqlException exc) {
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            // This return is reached only when no exception occurred, since every failure path
            // above throws, so it always returns true.
            return endm;

        }

    }

}
