/*
 * Copies the columns of one pay absence dataset row into named parameters on a SqlCommand supplied
 * by the caller, so that a stored procedure can insert or update the row. The single method adds
 * the key parameter only for updates. It then adds the seven data columns, replacing each database
 * null with a fixed substitute value (zero, an empty string, false or a default date), so no
 * parameter carries DBNull.
 */
namespace DORVAVO {
    using DORVAVO.Datasets.Standard;
    using System;
    using System.Data;
    using System.Data.SqlClient;
    
    
    /// <summary>
    /// Holds no state, so one instance can fill any number of commands.
    /// </summary>
    class clsDALPayAbsenceParameter {
        
        /// <summary>Retrieves the parameter required for a SQL operation from a datarow</summary>
        /// <param name="vdrPayAbsence">PayAbsence datarow</param>
        /// <param name="venmSQLOperation">SQL operation</param>
        /// <param name="rcmd">SqlCommand object</param>
        /// <pre>
        /// Pre[vdrPayAbsence!=null]
        /// </pre>
        /// <post>
        /// Post[The constructed SQL command is returned via SqlCommand rcmd]
        /// </post>
        public bool SetParameter(ref SqlCommand rcmd, dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, clsEnum.enmSQLOperation venmSQLOperation) {
            
            // This never becomes false on a normal return, because both catch blocks rethrow; the
            // caller sees either true or an exception.
            bool blnOK = true;

            try {
                
                // Only updates get @lngPK, so an update command ends up with eight parameters and
                // an insert command with seven.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update) { /* For primary key, used for updates and not for inserts */
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayAbsence.lngPKPayAbsence;
                }
                
                // Each column is tested with IsNull before it is read, because the typed row
                // property for a null column throws instead of returning a value. For example, a
                // row with lngFKPay null and lngAbsenceHours 7 yields @lngFKPay = 0 and
                // @lngAbsenceHours = 7.
                if (vdrPayAbsence.IsNull("lngFKPay")) {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0; /* 0 == null */
                } else {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayAbsence.lngFKPay;
                }
                
                if (vdrPayAbsence.IsNull("dtmAbsenceStartDate")) {
                    // A null start date is sent as the shared default date from
                    // clsDefaultColumnValues rather than DBNull, and the end date below follows
                    // the same rule.
                    rcmd.Parameters.Add("@dtmAbsenceStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                } else {
                    rcmd.Parameters.Add("@dtmAbsenceStartDate", SqlDbType.DateTime).Value = vdrPayAbsence.dtmAbsenceStartDate;
                }
                
                if (vdrPayAbsence.IsNull("dtmAbsenceEndDate")) {
                    rcmd.Parameters.Add("@dtmAbsenceEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                } else {
                    rcmd.Parameters.Add("@dtmAbsenceEndDate", SqlDbType.DateTime).Value = vdrPayAbsence.dtmAbsenceEndDate;
                }
                
                if (vdrPayAbsence.IsNull("lngAbsenceHours")) {
                    rcmd.Parameters.Add("@lngAbsenceHours", SqlDbType.Int).Value = 0; /* 0 == null */
                } else {
                    rcmd.Parameters.Add("@lngAbsenceHours", SqlDbType.Int).Value = vdrPayAbsence.lngAbsenceHours;
                }
                
                if (vdrPayAbsence.IsNull("blnAbsenceAuthorised")) {
                    // An unset authorisation flag is sent as false, so the receiving procedure
                    // cannot tell it apart from an explicit false.
                    rcmd.Parameters.Add("@blnAbsenceAuthorised", SqlDbType.Bit).Value = false; /* false == null */
                } else {
                    rcmd.Parameters.Add("@blnAbsenceAuthorised", SqlDbType.Bit).Value = vdrPayAbsence.blnAbsenceAuthorised;
                }
                
                if (vdrPayAbsence.IsNull("strAbsenceDescription")) {
                    // The NVarChar parameter is added without a size, so its length is taken from
                    // the value supplied.
                    rcmd.Parameters.Add("@strAbsenceDescription", SqlDbType.NVarChar).Value = ""; /* "" == null */
                } else {
                    rcmd.Parameters.Add("@strAbsenceDescription", SqlDbType.NVarChar).Value = vdrPayAbsence.strAbsenceDescription;
                }
                
                if (vdrPayAbsence.IsNull("lngFKEmployeeAbsence")) {
                    rcmd.Parameters.Add("@lngFKEmployeeAbsence", SqlDbType.Int).Value = 0; /* 0 == null */
                } else {
                    rcmd.Parameters.Add("@lngFKEmployeeAbsence", SqlDbType.Int).Value = vdrPayAbsence.lngFKEmployeeAbsence;
                }
            } catch (SqlException s) {
                blnOK = false;
                throw s;
            } catch (Exception e) {
                blnOK = false;
                throw e;
            }
            return blnOK;
        }
    }
}
