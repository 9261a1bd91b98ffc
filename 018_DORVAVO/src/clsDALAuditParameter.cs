/*
 * Copies one audit row into named parameters on a stored-procedure command that the caller has
 * already built. Each null column is replaced with a fixed fallback, so every parameter always
 * carries a value and never a database null. The caller passes the operation kind, and only Update
 * adds the @lngPK key ahead of the data parameters. Exceptions are rethrown, so a true result only
 * means every parameter was added.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO {
    /// <summary>
    /// holds procedures to set sql parameters
    /// </summary>
    /// 
    /// <className>
    /// clsDALAuditParameter
    /// </className>
    /// 
    internal class clsDALAuditParameter {
        /// <summary>
        /// Each column is tested with IsNull before its typed property is read, because a typed row
        /// property throws when the stored value is DBNull. The null branch sends 0, an empty
        /// string, false or clsDefaultColumnValues.dtm_DEFAULT_VALUE instead.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstAudit.tblAuditRow vdrAudit, clsEnum.enmSQLOperation venmSQLOperation) {
            bool endm = true;

            try {
                // parameters sent for all queries
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update) {
                    // The key is read only for updates, so on an insert the lngPKAudit column may
                    // be null without causing an error.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrAudit.lngPKAudit;
                }

                if (vdrAudit.IsNull("lngFKCompany") == true) {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrAudit.lngFKCompany;
                }

                if (vdrAudit.IsNull("lngFKEmployee") == true) {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                } else {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrAudit.lngFKEmployee;
                }

                if (vdrAudit.IsNull("dtmDateChanged") == true) {
                    // Date and time go in two separate DateTime parameters, and a null in either
                    // is replaced on its own, so one can be real while the other is the default.
                    rcmd.Parameters.Add("@dtmDateChanged", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                } else {
                    rcmd.Parameters.Add("@dtmDateChanged", System.Data.SqlDbType.DateTime).Value = vdrAudit.dtmDateChanged;
                }

                if (vdrAudit.IsNull("dtmTimeChanged") == true) {
                    rcmd.Parameters.Add("@dtmTimeChanged", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                } else {
                    rcmd.Parameters.Add("@dtmTimeChanged", System.Data.SqlDbType.DateTime).Value = vdrAudit.dtmTimeChanged;
                }

                if (vdrAudit.IsNull("strChangeDescription") == true) {
                    rcmd.Parameters.Add("@strChangeDescription", System.Data.SqlDbType.NVarChar).Value = "";
                } else {
                    rcmd.Parameters.Add("@strChangeDescription", System.Data.SqlDbType.NVarChar).Value = vdrAudit.strChangeDescription;
                }

                if (vdrAudit.IsNull("strOldValue") == true) {
                    rcmd.Parameters.Add("@strOldValue", System.Data.SqlDbType.NVarChar).Value = "";
                } else {
                    rcmd.Parameters.Add("@strOldValue", System.Data.SqlDbType.NVarChar).Value = vdrAudit.strOldValue;
                }

                if (vdrAudit.IsNull("strNewValue") == true) {
                    rcmd.Parameters.Add("@strNewValue", System.Data.SqlDbType.NVarChar).Value = "";
                } else {
                    rcmd.Parameters.Add("@strNewValue", System.Data.SqlDbType.NVarChar).Value = vdrAudit.strNewValue;
                }

                if (vdrAudit.IsNull("blnProcessing") == true) {
                    rcmd.Parameters.Add("@blnProcessing", System.Data.SqlDbType.Bit).Value = false;
                } else {
                    rcmd.Parameters.Add("@blnProcessing", System.Data.SqlDbType.Bit).Value = vdrAudit.blnProcessing;
                }

            } catch (SqlException exc) {
                // Both catch blocks rethrow, so a caller sees a failure as an exception rather
                // than as a false result.
                endm = false;
                throw exc;

            } catch (Exception exc) {
                endm = false;
                throw exc;
            }

            return endm;

        }

    }

}
