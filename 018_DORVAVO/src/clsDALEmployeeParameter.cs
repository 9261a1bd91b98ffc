/*
 * Copies each column of one typed employee row into a named parameter on a caller-supplied
 * SqlCommand, so that code elsewhere can run the command once it is filled. SetParameter walks the
 * columns in a fixed order. For each one it first asks the row whether the value is null, then
 * adds either a fallback for that SQL type (0, 0.0, false, an empty string or
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE) or the value read through the typed row property. For
 * an Update it first adds a key parameter, @lngPK, which gives 202 parameters against 201 for any
 * other operation. The class holds no state of its own: each call appends to the command's
 * existing Parameters collection, and any exception is passed back to the caller.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// This class sets the Parameters for an SQL recordset from an Employee Row object
    /// </summary>
    internal class clsDALEmployeeParameter
    {
        /// <summary>
        /// This method sets the parameters into an SQL Command from an Employee Row object
        /// </summary>
        /// <param name="rcmd">The SQL command to set the parameter in</param>
        /// <param name="vdrEmployee">The Employee row that holds the data</param>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployee.tblEmployeeRow vdrEmployee, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The result is true whenever the method returns normally; failures reach the caller
            // as exceptions rethrown by the catch clauses at the end, so the caller learns of them
            // from the exception rather than from the return value.
            bool aRet = true;
            // Every Add below sits inside this single try, so a failure on any column stops the
            // walk at that column. Parameters added before the failure stay on rcmd, because
            // nothing in this method removes them, and the exception then propagates to the
            // caller.
            try
            {
                // The key parameter is added only when the operation is Update, and it is added
                // before every column parameter. Any other enmSQLOperation value skips it, so a
                // command built for another operation must not expect @lngPK. Example: an Update
                // with lngPKEmployee 57 puts @lngPK = 57 first, followed by @lngFKCompany and the
                // rest.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Unlike every column below, the key is read without an IsNull test, so on
                    // Update the row must hold a key value; reading a DBNull column through a
                    // generated typed-row property throws. The parameter is named @lngPK, not
                    // after its column lngPKEmployee, so the update text has to use that exact
                    // name.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrEmployee.lngPKEmployee;
                }
                // Every column follows the same two-branch shape. DataRow.IsNull is asked by
                // column name first, because the typed property throws when the stored value is
                // DBNull. The string must match the DataColumn name exactly: a name the table
                // lacks makes IsNull throw ArgumentException, which then leaves the method through
                // the catch clauses.
                if (vdrEmployee.IsNull("lngFKCompany"))
                {
                    // A null Int column is sent as 0 rather than as DBNull. The command therefore
                    // receives the same 0 for a null lngFKCompany and for a stored 0, and nothing
                    // later in this method records which of the two cases applied.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    // In the non-null branch the typed property supplies the value: lngFKCompany
                    // 12 becomes @lngFKCompany = 12 with SqlDbType.Int. Here, and in each block
                    // that follows, the parameter name is the column name with an @ prefix, and
                    // that match is what ties the row to the command text.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKCompany;
                }
                // Each column decides its own fallback, so a null lngFKBankAccount changes only
                // @lngFKBankAccount. The company, division and other parameters still carry
                // whatever their own columns hold.
                if (vdrEmployee.IsNull("lngFKBankAccount"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKBankAccount;
                }
                // @lngFKDivision, @lngFKDepartment and @lngFKLocation follow the same Int rule. A
                // row holding 3, DBNull and 8 in these three columns produces the parameter values
                // 3, 0 and 8.
                if (vdrEmployee.IsNull("lngFKDivision"))
                {
                    rcmd.Parameters.Add("@lngFKDivision", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDivision", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKDivision;
                }
                if (vdrEmployee.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKDepartment;
                }
                if (vdrEmployee.IsNull("lngFKLocation"))
                {
                    rcmd.Parameters.Add("@lngFKLocation", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLocation", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKLocation;
                }
                // The lngFKLU columns from here down to lngFKLUVPDBName are Int parameters like
                // the ones above. Because a null sends 0, whatever the command does with them must
                // accept 0 as a value.
                if (vdrEmployee.IsNull("lngFKLUTitle"))
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKLUTitle;
                }
                if (vdrEmployee.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKLUNICode;
                }
                // No check ties lngFKLUPayrollStatus to lngFKLUPaymentMethod or any other column;
                // each value is copied on its own, and consistency between them is left to whoever
                // filled the row.
                if (vdrEmployee.IsNull("lngFKLUPayrollStatus"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayrollStatus", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayrollStatus", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKLUPayrollStatus;
                }
                if (vdrEmployee.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKLUPaymentMethod;
                }
                if (vdrEmployee.IsNull("lngFKLUVPDBName"))
                {
                    rcmd.Parameters.Add("@lngFKLUVPDBName", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUVPDBName", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKLUVPDBName;
                }
                // Bit columns fall back to false when null. Example: a DBNull blnRecLock gives
                // @blnRecLock = false, while a stored true passes through unchanged and is sent as
                // a SQL bit.
                if (vdrEmployee.IsNull("blnRecLock"))
                {
                    rcmd.Parameters.Add("@blnRecLock", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnRecLock", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnRecLock;
                }
                // Because of the false fallback, a null blnQPayMode and a stored false both arrive
                // at the command as false; the distinction is lost from this point on.
                if (vdrEmployee.IsNull("blnQPayMode"))
                {
                    rcmd.Parameters.Add("@blnQPayMode", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnQPayMode", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnQPayMode;
                }
                // NVarChar columns fall back to an empty string. No Size is set on these
                // parameters, so SqlClient takes the length from the value assigned, and each
                // string is sent at its own length.
                if (vdrEmployee.IsNull("strStaffNo"))
                {
                    rcmd.Parameters.Add("@strStaffNo", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    // A non-null strStaffNo is passed exactly as the row holds it, with no
                    // trimming or format check, so any leading or trailing spaces reach the
                    // command unchanged.
                    rcmd.Parameters.Add("@strStaffNo", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strStaffNo;
                }
                if (vdrEmployee.IsNull("strCostCode"))
                {
                    rcmd.Parameters.Add("@strCostCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCostCode", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strCostCode;
                }
                // Example for the string rule: a DBNull strSurname gives @strSurname = "", and a
                // value of "Smith" gives @strSurname = "Smith". strForenames and strSalutation
                // below behave the same way and do not depend on each other.
                if (vdrEmployee.IsNull("strSurname"))
                {
                    rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strSurname;
                }
                if (vdrEmployee.IsNull("strForenames"))
                {
                    rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strForenames;
                }
                if (vdrEmployee.IsNull("strSalutation"))
                {
                    rcmd.Parameters.Add("@strSalutation", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSalutation", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strSalutation;
                }
                // lngGender is an Int column placed between the name strings and the contact
                // strings. Its null fallback is 0, the same as the lngFK values.
                if (vdrEmployee.IsNull("lngGender"))
                {
                    rcmd.Parameters.Add("@lngGender", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGender", System.Data.SqlDbType.Int).Value = vdrEmployee.lngGender;
                }
                // strEmailAddress goes through unvalidated, like every string in this method;
                // whatever text the row carries becomes the parameter value.
                if (vdrEmployee.IsNull("strEmailAddress"))
                {
                    rcmd.Parameters.Add("@strEmailAddress", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailAddress", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strEmailAddress;
                }
                // The four address lines and the postcode are separate parameters. A row with only
                // strAddress1 and strPostcode filled sends empty strings for strAddress2,
                // strAddress3 and strAddress4.
                if (vdrEmployee.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strAddress1;
                }
                if (vdrEmployee.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strAddress2;
                }
                if (vdrEmployee.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strAddress3;
                }
                if (vdrEmployee.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strAddress4;
                }
                if (vdrEmployee.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strPostcode;
                }
                // strPhoneNumber is handled here, and strPhoneNumber2 much further down has its
                // own block; the two are filled independently of each other.
                if (vdrEmployee.IsNull("strPhoneNumber"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strPhoneNumber;
                }
                // lngMaritalStatus is another Int with a fallback of 0, so the command cannot tell
                // a null from a stored 0.
                if (vdrEmployee.IsNull("lngMaritalStatus"))
                {
                    rcmd.Parameters.Add("@lngMaritalStatus", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMaritalStatus", System.Data.SqlDbType.Int).Value = vdrEmployee.lngMaritalStatus;
                }
                // DateTime columns fall back to clsDefaultColumnValues.dtm_DEFAULT_VALUE rather
                // than DBNull, so every null date in this method is sent as that one shared value.
                // SqlDbType.DateTime accepts only dates from 1753-01-01 through 9999-12-31. That
                // constant, and any date read from the row, must lie in this range, or running the
                // command fails.
                if (vdrEmployee.IsNull("dtmDOB"))
                {
                    rcmd.Parameters.Add("@dtmDOB", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    // A non-null dtmDOB is passed as the row holds it, including its time of day.
                    // SQL datetime rounds to about 3.33 ms, so finer detail in the value is not
                    // kept.
                    rcmd.Parameters.Add("@dtmDOB", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmDOB;
                }
                // Join and leave dates are handled independently. A row with dtmJoinDate set and
                // dtmLeaveDate null sends the real join date and the shared default for the leave
                // date.
                if (vdrEmployee.IsNull("dtmJoinDate"))
                {
                    rcmd.Parameters.Add("@dtmJoinDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmJoinDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmJoinDate;
                }
                if (vdrEmployee.IsNull("dtmLeaveDate"))
                {
                    rcmd.Parameters.Add("@dtmLeaveDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLeaveDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmLeaveDate;
                }
                // No check links blnDirector to dtmDirectorDate. blnDirector false with a
                // dtmDirectorDate set sends both values as they stand, and a true flag with a null
                // date sends the default date.
                if (vdrEmployee.IsNull("blnDirector"))
                {
                    rcmd.Parameters.Add("@blnDirector", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDirector", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnDirector;
                }
                if (vdrEmployee.IsNull("dtmDirectorDate"))
                {
                    rcmd.Parameters.Add("@dtmDirectorDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDirectorDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmDirectorDate;
                }
                // blnApplyDirectorNIRules and blnClearDirectorBFNI are separate Bit parameters;
                // each null becomes false regardless of what blnDirector holds.
                if (vdrEmployee.IsNull("blnApplyDirectorNIRules"))
                {
                    rcmd.Parameters.Add("@blnApplyDirectorNIRules", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnApplyDirectorNIRules", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnApplyDirectorNIRules;
                }
                if (vdrEmployee.IsNull("blnClearDirectorBFNI"))
                {
                    rcmd.Parameters.Add("@blnClearDirectorBFNI", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnClearDirectorBFNI", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnClearDirectorBFNI;
                }
                // strCurTaxCode is sent as text; a null gives an empty string, and a non-null
                // value is copied without any parsing or validation here.
                if (vdrEmployee.IsNull("strCurTaxCode"))
                {
                    rcmd.Parameters.Add("@strCurTaxCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCurTaxCode", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strCurTaxCode;
                }
                // blnCumulativeTaxBasis and lngCalculationType are independent of strCurTaxCode in
                // this method; each gets its own null fallback of false or 0.
                if (vdrEmployee.IsNull("blnCumulativeTaxBasis"))
                {
                    rcmd.Parameters.Add("@blnCumulativeTaxBasis", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCumulativeTaxBasis", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnCumulativeTaxBasis;
                }
                if (vdrEmployee.IsNull("lngCalculationType"))
                {
                    rcmd.Parameters.Add("@lngCalculationType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCalculationType", System.Data.SqlDbType.Int).Value = vdrEmployee.lngCalculationType;
                }
                // strNINumber is copied as stored, with no format check; a null sends an empty
                // string.
                if (vdrEmployee.IsNull("strNINumber"))
                {
                    rcmd.Parameters.Add("@strNINumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNINumber", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strNINumber;
                }
                // blnNIHoliday and blnNICodeChanged are separate Bit parameters, each falling back
                // to false on its own.
                if (vdrEmployee.IsNull("blnNIHoliday"))
                {
                    rcmd.Parameters.Add("@blnNIHoliday", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNIHoliday", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnNIHoliday;
                }
                if (vdrEmployee.IsNull("blnNICodeChanged"))
                {
                    rcmd.Parameters.Add("@blnNICodeChanged", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNICodeChanged", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnNICodeChanged;
                }
                // blnProRataFirstPayment, lngProRataCalculationType and dblProRataDaysWorked form
                // three parameters of three different SQL types (Bit, Int, Float), and each has
                // its own typed fallback.
                if (vdrEmployee.IsNull("blnProRataFirstPayment"))
                {
                    rcmd.Parameters.Add("@blnProRataFirstPayment", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnProRataFirstPayment", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnProRataFirstPayment;
                }
                if (vdrEmployee.IsNull("lngProRataCalculationType"))
                {
                    rcmd.Parameters.Add("@lngProRataCalculationType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngProRataCalculationType", System.Data.SqlDbType.Int).Value = vdrEmployee.lngProRataCalculationType;
                }
                // Float columns fall back to 0.0. SqlDbType.Float is SQL float, a 64-bit double
                // like the .NET value, so a dblProRataDaysWorked of 2.5 is sent as 2.5 without
                // rounding.
                if (vdrEmployee.IsNull("dblProRataDaysWorked"))
                {
                    rcmd.Parameters.Add("@dblProRataDaysWorked", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblProRataDaysWorked", System.Data.SqlDbType.Float).Value = vdrEmployee.dblProRataDaysWorked;
                }
                // dblPayRate goes through the same Float rule: a null becomes 0.0 and a stored
                // 12.75 is sent as 12.75. Nothing here compares it with dblSalary or blnSalaried.
                if (vdrEmployee.IsNull("dblPayRate"))
                {
                    rcmd.Parameters.Add("@dblPayRate", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPayRate", System.Data.SqlDbType.Float).Value = vdrEmployee.dblPayRate;
                }
                if (vdrEmployee.IsNull("blnSalaried"))
                {
                    rcmd.Parameters.Add("@blnSalaried", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaried", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnSalaried;
                }
                // dtmPayDate uses the shared default date when null, the same fallback as every
                // other dtm column in this method.
                if (vdrEmployee.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmPayDate;
                }
                // dblStdHours is a Float with a 0.0 fallback; blnPayOvertime and blnStudentLoan
                // below are Bit parameters falling back to false.
                if (vdrEmployee.IsNull("dblStdHours"))
                {
                    rcmd.Parameters.Add("@dblStdHours", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblStdHours", System.Data.SqlDbType.Float).Value = vdrEmployee.dblStdHours;
                }
                if (vdrEmployee.IsNull("blnPayOvertime"))
                {
                    rcmd.Parameters.Add("@blnPayOvertime", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayOvertime", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnPayOvertime;
                }
                if (vdrEmployee.IsNull("blnStudentLoan"))
                {
                    rcmd.Parameters.Add("@blnStudentLoan", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStudentLoan", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnStudentLoan;
                }
                // Five Int columns, lngCurTaxPeriodWM, lngCurTaxAtWM, lngLastPayWM, lngLastTaxWM
                // and lngLastPayStatus, each fall back to 0 independently. A row holding 5,
                // DBNull, 4, 4 and DBNull sends 5, 0, 4, 4 and 0.
                if (vdrEmployee.IsNull("lngCurTaxPeriodWM"))
                {
                    rcmd.Parameters.Add("@lngCurTaxPeriodWM", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCurTaxPeriodWM", System.Data.SqlDbType.Int).Value = vdrEmployee.lngCurTaxPeriodWM;
                }
                if (vdrEmployee.IsNull("lngCurTaxAtWM"))
                {
                    rcmd.Parameters.Add("@lngCurTaxAtWM", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCurTaxAtWM", System.Data.SqlDbType.Int).Value = vdrEmployee.lngCurTaxAtWM;
                }
                if (vdrEmployee.IsNull("lngLastPayWM"))
                {
                    rcmd.Parameters.Add("@lngLastPayWM", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngLastPayWM", System.Data.SqlDbType.Int).Value = vdrEmployee.lngLastPayWM;
                }
                if (vdrEmployee.IsNull("lngLastTaxWM"))
                {
                    rcmd.Parameters.Add("@lngLastTaxWM", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngLastTaxWM", System.Data.SqlDbType.Int).Value = vdrEmployee.lngLastTaxWM;
                }
                if (vdrEmployee.IsNull("lngLastPayStatus"))
                {
                    rcmd.Parameters.Add("@lngLastPayStatus", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngLastPayStatus", System.Data.SqlDbType.Int).Value = vdrEmployee.lngLastPayStatus;
                }
                // blnSSPAllowed, dtmSSPStartDate and lngSSPQualifyingDays are copied without
                // cross-checks. A false flag with a start date set still sends that date as
                // stored.
                if (vdrEmployee.IsNull("blnSSPAllowed"))
                {
                    rcmd.Parameters.Add("@blnSSPAllowed", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSSPAllowed", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnSSPAllowed;
                }
                if (vdrEmployee.IsNull("dtmSSPStartDate"))
                {
                    rcmd.Parameters.Add("@dtmSSPStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSSPStartDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmSSPStartDate;
                }
                // lngSSPQualifyingDays falls back to 0; any real count passes through unchanged as
                // an Int.
                if (vdrEmployee.IsNull("lngSSPQualifyingDays"))
                {
                    rcmd.Parameters.Add("@lngSSPQualifyingDays", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSSPQualifyingDays", System.Data.SqlDbType.Int).Value = vdrEmployee.lngSSPQualifyingDays;
                }
                // blnHolidayHours is a Bit; the three holiday values that follow are Float
                // parameters with a 0.0 fallback.
                if (vdrEmployee.IsNull("blnHolidayHours"))
                {
                    rcmd.Parameters.Add("@blnHolidayHours", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayHours", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnHolidayHours;
                }
                // dblHolsAllowance and dblHolsTaken are sent as stored; no difference or balance
                // is worked out here. Example: 25.0 and DBNull send 25.0 and 0.0.
                if (vdrEmployee.IsNull("dblHolsAllowance"))
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", System.Data.SqlDbType.Float).Value = vdrEmployee.dblHolsAllowance;
                }
                if (vdrEmployee.IsNull("dblHolsTaken"))
                {
                    rcmd.Parameters.Add("@dblHolsTaken", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolsTaken", System.Data.SqlDbType.Float).Value = vdrEmployee.dblHolsTaken;
                }
                if (vdrEmployee.IsNull("dblHolidayGPPer"))
                {
                    rcmd.Parameters.Add("@dblHolidayGPPer", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolidayGPPer", System.Data.SqlDbType.Float).Value = vdrEmployee.dblHolidayGPPer;
                }
                // blnPensWks falls back to false like the other Bit columns.
                if (vdrEmployee.IsNull("blnPensWks"))
                {
                    rcmd.Parameters.Add("@blnPensWks", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensWks", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnPensWks;
                }
                // dblP45GP and dblP45Tax are independent Float parameters; a null in one sends 0.0
                // only for that parameter.
                if (vdrEmployee.IsNull("dblP45GP"))
                {
                    rcmd.Parameters.Add("@dblP45GP", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblP45GP", System.Data.SqlDbType.Float).Value = vdrEmployee.dblP45GP;
                }
                if (vdrEmployee.IsNull("dblP45Tax"))
                {
                    rcmd.Parameters.Add("@dblP45Tax", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblP45Tax", System.Data.SqlDbType.Float).Value = vdrEmployee.dblP45Tax;
                }
                // blnPaid and blnIR35 are Bit parameters with a false fallback.
                if (vdrEmployee.IsNull("blnPaid"))
                {
                    rcmd.Parameters.Add("@blnPaid", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPaid", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnPaid;
                }
                if (vdrEmployee.IsNull("blnIR35"))
                {
                    rcmd.Parameters.Add("@blnIR35", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIR35", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnIR35;
                }
                // strNotes uses SqlDbType.NText instead of NVarChar, though its null fallback is
                // still an empty string. strAutoEnrolmentNotes near the end is the only other
                // NText parameter in this method.
                if (vdrEmployee.IsNull("strNotes"))
                {
                    rcmd.Parameters.Add("@strNotes", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNotes", System.Data.SqlDbType.NText).Value = vdrEmployee.strNotes;
                }
                // blnLocked, dtmLockedDate and strLockedBy are copied as three independent values.
                // This method does not set or clear any of them itself; it only forwards what the
                // row holds.
                if (vdrEmployee.IsNull("blnLocked"))
                {
                    rcmd.Parameters.Add("@blnLocked", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLocked", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnLocked;
                }
                if (vdrEmployee.IsNull("dtmLockedDate"))
                {
                    rcmd.Parameters.Add("@dtmLockedDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLockedDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmLockedDate;
                }
                if (vdrEmployee.IsNull("strLockedBy"))
                {
                    rcmd.Parameters.Add("@strLockedBy", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLockedBy", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strLockedBy;
                }
                // dtmCreationDate and dtmModificationDate are taken from the row as they are. This
                // method stamps no current time, so any new timestamp has to be in the row before
                // the call.
                if (vdrEmployee.IsNull("dtmCreationDate"))
                {
                    rcmd.Parameters.Add("@dtmCreationDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreationDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmCreationDate;
                }
                if (vdrEmployee.IsNull("dtmModificationDate"))
                {
                    rcmd.Parameters.Add("@dtmModificationDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModificationDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmModificationDate;
                }
                // lngStartPayWM is an Int with a fallback of 0, placed after the audit dates.
                if (vdrEmployee.IsNull("lngStartPayWM"))
                {
                    rcmd.Parameters.Add("@lngStartPayWM", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngStartPayWM", System.Data.SqlDbType.Int).Value = vdrEmployee.lngStartPayWM;
                }
                // dblSalary is a Float with a 0.0 fallback. Example: a stored 30000.0 is sent as
                // 30000.0.
                if (vdrEmployee.IsNull("dblSalary"))
                {
                    rcmd.Parameters.Add("@dblSalary", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSalary", System.Data.SqlDbType.Float).Value = vdrEmployee.dblSalary;
                }
                // strIRPRNumber is a plain NVarChar parameter; strOldIRPRNo further down is a
                // separate column with its own block.
                if (vdrEmployee.IsNull("strIRPRNumber"))
                {
                    rcmd.Parameters.Add("@strIRPRNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strIRPRNumber", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strIRPRNumber;
                }
                // lngNoWeeksSSP is an Int falling back to 0, and dtmLastPIWDate below falls back
                // to the shared default date.
                if (vdrEmployee.IsNull("lngNoWeeksSSP"))
                {
                    rcmd.Parameters.Add("@lngNoWeeksSSP", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNoWeeksSSP", System.Data.SqlDbType.Int).Value = vdrEmployee.lngNoWeeksSSP;
                }
                if (vdrEmployee.IsNull("dtmLastPIWDate"))
                {
                    rcmd.Parameters.Add("@dtmLastPIWDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLastPIWDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmLastPIWDate;
                }
                // blnHolCreditsChanged, blnHolDaysChanged and blnRecalcHolCredits are three Bit
                // flags, each sent as false when null.
                if (vdrEmployee.IsNull("blnHolCreditsChanged"))
                {
                    rcmd.Parameters.Add("@blnHolCreditsChanged", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolCreditsChanged", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnHolCreditsChanged;
                }
                if (vdrEmployee.IsNull("blnHolDaysChanged"))
                {
                    rcmd.Parameters.Add("@blnHolDaysChanged", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolDaysChanged", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnHolDaysChanged;
                }
                if (vdrEmployee.IsNull("blnRecalcHolCredits"))
                {
                    rcmd.Parameters.Add("@blnRecalcHolCredits", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnRecalcHolCredits", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnRecalcHolCredits;
                }
                // The six holiday-credit values, BF and CF for Accrued, Taken and Adjustment, each
                // go as a separate Float parameter. A null in any one sends 0.0 for that parameter
                // alone, and no totals are computed here.
                if (vdrEmployee.IsNull("dblBFHolidayCreditsAccrued"))
                {
                    rcmd.Parameters.Add("@dblBFHolidayCreditsAccrued", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFHolidayCreditsAccrued", System.Data.SqlDbType.Float).Value = vdrEmployee.dblBFHolidayCreditsAccrued;
                }
                if (vdrEmployee.IsNull("dblCFHolidayCreditsAccrued"))
                {
                    rcmd.Parameters.Add("@dblCFHolidayCreditsAccrued", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCFHolidayCreditsAccrued", System.Data.SqlDbType.Float).Value = vdrEmployee.dblCFHolidayCreditsAccrued;
                }
                if (vdrEmployee.IsNull("dblBFHolidayCreditsTaken"))
                {
                    rcmd.Parameters.Add("@dblBFHolidayCreditsTaken", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFHolidayCreditsTaken", System.Data.SqlDbType.Float).Value = vdrEmployee.dblBFHolidayCreditsTaken;
                }
                if (vdrEmployee.IsNull("dblCFHolidayCreditsTaken"))
                {
                    rcmd.Parameters.Add("@dblCFHolidayCreditsTaken", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCFHolidayCreditsTaken", System.Data.SqlDbType.Float).Value = vdrEmployee.dblCFHolidayCreditsTaken;
                }
                if (vdrEmployee.IsNull("dblBFHolidayCreditsAdjustment"))
                {
                    rcmd.Parameters.Add("@dblBFHolidayCreditsAdjustment", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFHolidayCreditsAdjustment", System.Data.SqlDbType.Float).Value = vdrEmployee.dblBFHolidayCreditsAdjustment;
                }
                if (vdrEmployee.IsNull("dblCFHolidayCreditsAdjustment"))
                {
                    rcmd.Parameters.Add("@dblCFHolidayCreditsAdjustment", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblCFHolidayCreditsAdjustment", System.Data.SqlDbType.Float).Value = vdrEmployee.dblCFHolidayCreditsAdjustment;
                }
                // dtmStudentLoanStartDate and the later dtmSLoanStopDate are independent date
                // parameters; either can be the shared default while the other holds a real date.
                if (vdrEmployee.IsNull("dtmStudentLoanStartDate"))
                {
                    rcmd.Parameters.Add("@dtmStudentLoanStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmStudentLoanStartDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmStudentLoanStartDate;
                }
                // lngFKLUPayFrequency sits here rather than with the other lngFKLU columns near
                // the top; because binding is by name, its place in the collection does not change
                // which value it carries.
                if (vdrEmployee.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKLUPayFrequency;
                }
                // lngCityEmployeeCode is an Int with a 0 fallback.
                if (vdrEmployee.IsNull("lngCityEmployeeCode"))
                {
                    rcmd.Parameters.Add("@lngCityEmployeeCode", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCityEmployeeCode", System.Data.SqlDbType.Int).Value = vdrEmployee.lngCityEmployeeCode;
                }
                // blnP14P60Printed, blnIRRemittancePrinted and blnP60Printed are separate Bit
                // parameters, each false when null.
                if (vdrEmployee.IsNull("blnP14P60Printed"))
                {
                    rcmd.Parameters.Add("@blnP14P60Printed", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnP14P60Printed", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnP14P60Printed;
                }
                if (vdrEmployee.IsNull("blnIRRemittancePrinted"))
                {
                    rcmd.Parameters.Add("@blnIRRemittancePrinted", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIRRemittancePrinted", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnIRRemittancePrinted;
                }
                if (vdrEmployee.IsNull("blnP60Printed"))
                {
                    rcmd.Parameters.Add("@blnP60Printed", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnP60Printed", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnP60Printed;
                }
                if (vdrEmployee.IsNull("strEmailPassword"))
                {
                    rcmd.Parameters.Add("@strEmailPassword", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailPassword", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strEmailPassword;
                }
                // lngPaymentType is an Int falling back to 0; it is a separate column from
                // lngFKLUPaymentMethod near the top.
                if (vdrEmployee.IsNull("lngPaymentType"))
                {
                    rcmd.Parameters.Add("@lngPaymentType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPaymentType", System.Data.SqlDbType.Int).Value = vdrEmployee.lngPaymentType;
                }
                if (vdrEmployee.IsNull("blnFurtherPaymentToBeMade"))
                {
                    rcmd.Parameters.Add("@blnFurtherPaymentToBeMade", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFurtherPaymentToBeMade", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnFurtherPaymentToBeMade;
                }
                // blnP38Sdeclaration keeps its mixed-case spelling; the column name and the
                // parameter name must both be spelled exactly this way for the value to bind.
                if (vdrEmployee.IsNull("blnP38Sdeclaration"))
                {
                    rcmd.Parameters.Add("@blnP38Sdeclaration", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnP38Sdeclaration", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnP38Sdeclaration;
                }
                // dtmP45EnteredDate uses the shared default date when null.
                if (vdrEmployee.IsNull("dtmP45EnteredDate"))
                {
                    rcmd.Parameters.Add("@dtmP45EnteredDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmP45EnteredDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmP45EnteredDate;
                }
                // The strP451 correlation, status and error strings are three NVarChar parameters,
                // each sent as an empty string when null. strP451Error appears further down, after
                // dtmSLoanStopDate, not next to the other two.
                if (vdrEmployee.IsNull("strP451CorrelationID"))
                {
                    rcmd.Parameters.Add("@strP451CorrelationID", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP451CorrelationID", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strP451CorrelationID;
                }
                if (vdrEmployee.IsNull("strP451Status"))
                {
                    rcmd.Parameters.Add("@strP451Status", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP451Status", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strP451Status;
                }
                // blnWNUDue is a Bit; the strWNU correlation, status and error strings that follow
                // are NVarChar parameters handled like the strP451 group.
                if (vdrEmployee.IsNull("blnWNUDue"))
                {
                    rcmd.Parameters.Add("@blnWNUDue", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWNUDue", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnWNUDue;
                }
                if (vdrEmployee.IsNull("strWNUCorrelationID"))
                {
                    rcmd.Parameters.Add("@strWNUCorrelationID", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWNUCorrelationID", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strWNUCorrelationID;
                }
                if (vdrEmployee.IsNull("strWNUStatus"))
                {
                    rcmd.Parameters.Add("@strWNUStatus", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWNUStatus", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strWNUStatus;
                }
                // blnUserDefinedFlag1 to blnUserDefinedFlag5 are five independent Bit parameters.
                // A row with flags 1 and 3 true and the rest null sends true, false, true, false,
                // false.
                if (vdrEmployee.IsNull("blnUserDefinedFlag1"))
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag1", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag1", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnUserDefinedFlag1;
                }

                if (vdrEmployee.IsNull("blnUserDefinedFlag2"))
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag2", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag2", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnUserDefinedFlag2;
                }
                if (vdrEmployee.IsNull("blnUserDefinedFlag3"))
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag3", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag3", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnUserDefinedFlag3;
                }
                if (vdrEmployee.IsNull("blnUserDefinedFlag4"))
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag4", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag4", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnUserDefinedFlag4;
                }
                if (vdrEmployee.IsNull("blnUserDefinedFlag5"))
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag5", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUserDefinedFlag5", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnUserDefinedFlag5;
                }
                // strNewTaxCode, blnNewTaxCodeTaxBasis and dtmNewTaxCodeEffectiveDate are copied
                // separately. A null code with a date set still sends that date, and the code goes
                // as an empty string.
                if (vdrEmployee.IsNull("strNewTaxCode"))
                {
                    rcmd.Parameters.Add("@strNewTaxCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNewTaxCode", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strNewTaxCode;
                }
                if (vdrEmployee.IsNull("blnNewTaxCodeTaxBasis"))
                {
                    rcmd.Parameters.Add("@blnNewTaxCodeTaxBasis", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNewTaxCodeTaxBasis", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnNewTaxCodeTaxBasis;
                }
                if (vdrEmployee.IsNull("dtmNewTaxCodeEffectiveDate"))
                {
                    rcmd.Parameters.Add("@dtmNewTaxCodeEffectiveDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmNewTaxCodeEffectiveDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmNewTaxCodeEffectiveDate;
                }

                // dtmSLoanStopDate falls back to the shared default date, the same as
                // dtmStudentLoanStartDate above.
                if (vdrEmployee.IsNull("dtmSLoanStopDate"))
                {
                    rcmd.Parameters.Add("@dtmSLoanStopDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSLoanStopDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmSLoanStopDate;
                }
                if (vdrEmployee.IsNull("strP451Error"))
                {
                    rcmd.Parameters.Add("@strP451Error", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP451Error", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strP451Error;
                }
                if (vdrEmployee.IsNull("strWNUError"))
                {
                    rcmd.Parameters.Add("@strWNUError", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWNUError", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strWNUError;
                }
                // strOldStaffNo is separate from strStaffNo; each falls back to an empty string on
                // its own.
                if (vdrEmployee.IsNull("strOldStaffNo"))
                {
                    rcmd.Parameters.Add("@strOldStaffNo", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strOldStaffNo", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strOldStaffNo;
                }
                // dblSubContractorUTR is sent with SqlDbType.Float, so the value travels as a
                // 64-bit double, and a null becomes 0.0.
                if (vdrEmployee.IsNull("dblSubContractorUTR"))
                {
                    rcmd.Parameters.Add("@dblSubContractorUTR", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSubContractorUTR", System.Data.SqlDbType.Float).Value = vdrEmployee.dblSubContractorUTR;
                }
                // strTradingName, strCompanyRegistrationNumber and
                // strSubcontractorVerificationNumber are NVarChar parameters, each an empty string
                // when null.
                if (vdrEmployee.IsNull("strTradingName"))
                {
                    rcmd.Parameters.Add("@strTradingName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTradingName", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strTradingName;
                }
                if (vdrEmployee.IsNull("strCompanyRegistrationNumber"))
                {
                    rcmd.Parameters.Add("@strCompanyRegistrationNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyRegistrationNumber", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strCompanyRegistrationNumber;
                }

                if (vdrEmployee.IsNull("strSubcontractorVerificationNumber"))
                {
                    rcmd.Parameters.Add("@strSubcontractorVerificationNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSubcontractorVerificationNumber", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strSubcontractorVerificationNumber;
                }
                // lngTaxTreatment is an Int with a 0 fallback.
                if (vdrEmployee.IsNull("lngTaxTreatment"))
                {
                    rcmd.Parameters.Add("@lngTaxTreatment", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTaxTreatment", System.Data.SqlDbType.Int).Value = vdrEmployee.lngTaxTreatment;
                }
                // strCISCorrelationID, strCISStatus and strCISError follow the same string pattern
                // as the strP451 and strWNU groups.
                if (vdrEmployee.IsNull("strCISCorrelationID"))
                {
                    rcmd.Parameters.Add("@strCISCorrelationID", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCISCorrelationID", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strCISCorrelationID;
                }
                if (vdrEmployee.IsNull("strCISStatus"))
                {
                    rcmd.Parameters.Add("@strCISStatus", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCISStatus", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strCISStatus;
                }
                if (vdrEmployee.IsNull("strCISError"))
                {
                    rcmd.Parameters.Add("@strCISError", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCISError", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strCISError;
                }
                // lngBusinessType is an Int with a 0 fallback; dblPartnershipUTR below is another
                // Float, and strPartnershipName an NVarChar.
                if (vdrEmployee.IsNull("lngBusinessType"))
                {
                    rcmd.Parameters.Add("@lngBusinessType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBusinessType", System.Data.SqlDbType.Int).Value = vdrEmployee.lngBusinessType;
                }
                if (vdrEmployee.IsNull("dblPartnershipUTR"))
                {
                    rcmd.Parameters.Add("@dblPartnershipUTR", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPartnershipUTR", System.Data.SqlDbType.Float).Value = vdrEmployee.dblPartnershipUTR;
                }
                if (vdrEmployee.IsNull("strPartnershipName"))
                {
                    rcmd.Parameters.Add("@strPartnershipName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPartnershipName", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strPartnershipName;
                }
                // blnP6Details and blnSubcontractor are Bit parameters falling back to false.
                if (vdrEmployee.IsNull("blnP6Details"))
                {
                    rcmd.Parameters.Add("@blnP6Details", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnP6Details", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnP6Details;
                }
                if (vdrEmployee.IsNull("blnSubcontractor"))
                {
                    rcmd.Parameters.Add("@blnSubcontractor", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSubcontractor", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnSubcontractor;
                }
                // strHRVerificatioNo must be spelled exactly as it appears here in the row, the
                // parameter name and the command text; renaming it in one place alone breaks the
                // match.
                if (vdrEmployee.IsNull("strHRVerificatioNo"))
                {
                    rcmd.Parameters.Add("@strHRVerificatioNo", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strHRVerificatioNo", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strHRVerificatioNo;
                }
                // dtmP453Received and dtmP46Received both use the shared default date when null.
                if (vdrEmployee.IsNull("dtmP453Received"))
                {
                    rcmd.Parameters.Add("@dtmP453Received", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmP453Received", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmP453Received;
                }
                if (vdrEmployee.IsNull("dtmP46Received"))
                {
                    rcmd.Parameters.Add("@dtmP46Received", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmP46Received", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmP46Received;
                }
                // blnSpouseBereaved falls back to false.
                if (vdrEmployee.IsNull("blnSpouseBereaved"))
                {
                    rcmd.Parameters.Add("@blnSpouseBereaved", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSpouseBereaved", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnSpouseBereaved;
                }
                // The three strP46Pen parameters are the only VarChar ones in this method; their
                // text is sent as non-Unicode varchar, unlike the NVarChar strings elsewhere. A
                // null still gives an empty string.
                if (vdrEmployee.IsNull("strP46PenCorrId"))
                {
                    rcmd.Parameters.Add("@strP46PenCorrId", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP46PenCorrId", System.Data.SqlDbType.VarChar).Value = vdrEmployee.strP46PenCorrId;
                }
                if (vdrEmployee.IsNull("strP46PenStatus"))
                {
                    rcmd.Parameters.Add("@strP46PenStatus", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP46PenStatus", System.Data.SqlDbType.VarChar).Value = vdrEmployee.strP46PenStatus;
                }
                if (vdrEmployee.IsNull("strP46PenError"))
                {
                    rcmd.Parameters.Add("@strP46PenError", System.Data.SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP46PenError", System.Data.SqlDbType.VarChar).Value = vdrEmployee.strP46PenError;
                }
                // blnResetHolidayCredits is a Bit with a false fallback.
                if (vdrEmployee.IsNull("blnResetHolidayCredits"))
                {
                    rcmd.Parameters.Add("@blnResetHolidayCredits", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnResetHolidayCredits", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnResetHolidayCredits;
                }
                // dtmTUPE uses the shared default date when null.
                if (vdrEmployee.IsNull("dtmTUPE"))
                {
                    rcmd.Parameters.Add("@dtmTUPE", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmTUPE", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmTUPE;
                }
                // strPhoneNumber2 is filled independently of strPhoneNumber; either can be empty
                // while the other holds a number.
                if (vdrEmployee.IsNull("strPhoneNumber2"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber2", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber2", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strPhoneNumber2;
                }
                // blnApprentice is a Bit; dtmApprenticeshipEndDate near the end is a separate date
                // parameter with no link checked here.
                if (vdrEmployee.IsNull("blnApprentice"))
                {
                    rcmd.Parameters.Add("@blnApprentice", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnApprentice", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnApprentice;
                }
                // dtmEffectiveDateOfCurrentTaxCode falls back to the shared default date and is
                // not compared with strCurTaxCode or the new-tax-code date.
                if (vdrEmployee.IsNull("dtmEffectiveDateOfCurrentTaxCode"))
                {
                    rcmd.Parameters.Add("@dtmEffectiveDateOfCurrentTaxCode", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEffectiveDateOfCurrentTaxCode", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmEffectiveDateOfCurrentTaxCode;
                }
                // blnMigrationDone falls back to false.
                if (vdrEmployee.IsNull("blnMigrationDone"))
                {
                    rcmd.Parameters.Add("@blnMigrationDone", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMigrationDone", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnMigrationDone;
                }
                // strOldIRPRNo, strPassportNo and strForeignCountry are NVarChar parameters, each
                // an empty string when null.
                if (vdrEmployee.IsNull("strOldIRPRNo"))
                {
                    rcmd.Parameters.Add("@strOldIRPRNo", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strOldIRPRNo", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strOldIRPRNo;
                }
                if (vdrEmployee.IsNull("strPassportNo"))
                {
                    rcmd.Parameters.Add("@strPassportNo", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPassportNo", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strPassportNo;
                }
                if (vdrEmployee.IsNull("strForeignCountry"))
                {
                    rcmd.Parameters.Add("@strForeignCountry", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strForeignCountry", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strForeignCountry;
                }
                // blnIrregularPayment falls back to false.
                if (vdrEmployee.IsNull("blnIrregularPayment"))
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnIrregularPayment;
                }
                // strNormalHoursWorked uses SqlDbType.NChar, a fixed-length Unicode type. With no
                // Size set, the length comes from the value, and a null sends an empty string.
                // strNVRStatus below is the only other NChar parameter.
                if (vdrEmployee.IsNull("strNormalHoursWorked"))
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", System.Data.SqlDbType.NChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", System.Data.SqlDbType.NChar).Value = vdrEmployee.strNormalHoursWorked;
                }
                // blnFPSSubmitted falls back to false.
                if (vdrEmployee.IsNull("blnFPSSubmitted"))
                {
                    rcmd.Parameters.Add("@blnFPSSubmitted", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFPSSubmitted", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnFPSSubmitted;
                }
                // dtmLongTermSicknessenddate, dtmWorkerPostponeDate, dtmJobholderOptOut and
                // dtmOptInEnrolment are four independent dates, each sent as the shared default
                // when null.
                if (vdrEmployee.IsNull("dtmLongTermSicknessenddate"))
                {
                    rcmd.Parameters.Add("@dtmLongTermSicknessenddate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLongTermSicknessenddate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmLongTermSicknessenddate;
                }
                if (vdrEmployee.IsNull("dtmWorkerPostponeDate"))
                {
                    rcmd.Parameters.Add("@dtmWorkerPostponeDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWorkerPostponeDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmWorkerPostponeDate;
                }
                if (vdrEmployee.IsNull("dtmJobholderOptOut"))
                {
                    rcmd.Parameters.Add("@dtmJobholderOptOut", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmJobholderOptOut", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmJobholderOptOut;
                }
                if (vdrEmployee.IsNull("dtmOptInEnrolment"))
                {
                    rcmd.Parameters.Add("@dtmOptInEnrolment", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmOptInEnrolment", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmOptInEnrolment;
                }
                // strNVRCorrID is NVarChar, while strNVRStatus next to it is NChar; the two differ
                // only in SqlDbType, and both fall back to an empty string.
                if (vdrEmployee.IsNull("strNVRCorrID"))
                {
                    rcmd.Parameters.Add("@strNVRCorrID", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNVRCorrID", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strNVRCorrID;
                }
                if (vdrEmployee.IsNull("strNVRStatus"))
                {
                    rcmd.Parameters.Add("@strNVRStatus", System.Data.SqlDbType.NChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNVRStatus", System.Data.SqlDbType.NChar).Value = vdrEmployee.strNVRStatus;
                }
                // blnCasualWorker falls back to false.
                if (vdrEmployee.IsNull("blnCasualWorker"))
                {
                    rcmd.Parameters.Add("@blnCasualWorker", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCasualWorker", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnCasualWorker;
                }
                // lngAECategory and lngFKLUPensionSchemeType are Int parameters with a 0 fallback.
                if (vdrEmployee.IsNull("lngAECategory"))
                {
                    rcmd.Parameters.Add("@lngAECategory", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAECategory", System.Data.SqlDbType.Int).Value = vdrEmployee.lngAECategory;
                }
                if (vdrEmployee.IsNull("lngFKLUPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKLUPensionSchemeType;
                }
                // blnExludedFromAE keeps this exact spelling, which has to match both the row
                // column and the parameter in the command text.
                if (vdrEmployee.IsNull("blnExludedFromAE"))
                {
                    rcmd.Parameters.Add("@blnExludedFromAE", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnExludedFromAE", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnExludedFromAE;
                }
                // blnEmpInQualifyingSchemePriorToStaging falls back to false.
                if (vdrEmployee.IsNull("blnEmpInQualifyingSchemePriorToStaging"))
                {
                    rcmd.Parameters.Add("@blnEmpInQualifyingSchemePriorToStaging", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmpInQualifyingSchemePriorToStaging", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnEmpInQualifyingSchemePriorToStaging;
                }
                // dblEYUTaxablePay is a Float with a 0.0 fallback.
                if (vdrEmployee.IsNull("dblEYUTaxablePay"))
                {
                    rcmd.Parameters.Add("@dblEYUTaxablePay", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEYUTaxablePay", System.Data.SqlDbType.Float).Value = vdrEmployee.dblEYUTaxablePay;
                }
                // dtmAssessAfterOptIn uses the shared default date when null.
                if (vdrEmployee.IsNull("dtmAssessAfterOptIn"))
                {
                    rcmd.Parameters.Add("@dtmAssessAfterOptIn", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmAssessAfterOptIn", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmAssessAfterOptIn;
                }
                // blnEJTriggeredDuringQualifyingPension falls back to false.
                if (vdrEmployee.IsNull("blnEJTriggeredDuringQualifyingPension"))
                {
                    rcmd.Parameters.Add("@blnEJTriggeredDuringQualifyingPension", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEJTriggeredDuringQualifyingPension", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnEJTriggeredDuringQualifyingPension;
                }
                // dtmEmpPostponementEndDate, dtmDateEmpLastOptedOut and dtmDateEmpCeasedContribs
                // are three separate date parameters, each defaulted on its own.
                if (vdrEmployee.IsNull("dtmEmpPostponementEndDate"))
                {
                    rcmd.Parameters.Add("@dtmEmpPostponementEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEmpPostponementEndDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmEmpPostponementEndDate;
                }
                if (vdrEmployee.IsNull("dtmDateEmpLastOptedOut"))
                {
                    rcmd.Parameters.Add("@dtmDateEmpLastOptedOut", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateEmpLastOptedOut", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmDateEmpLastOptedOut;
                }
                if (vdrEmployee.IsNull("dtmDateEmpCeasedContribs"))
                {
                    rcmd.Parameters.Add("@dtmDateEmpCeasedContribs", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateEmpCeasedContribs", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmDateEmpCeasedContribs;
                }
                // blnAlreadyInQualifyingScheme, blnActiveAEPension and blnImpracticalToReportWork
                // are Bit parameters with no cross-check between them.
                if (vdrEmployee.IsNull("blnAlreadyInQualifyingScheme"))
                {
                    rcmd.Parameters.Add("@blnAlreadyInQualifyingScheme", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAlreadyInQualifyingScheme", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnAlreadyInQualifyingScheme;
                }
                if (vdrEmployee.IsNull("blnActiveAEPension"))
                {
                    rcmd.Parameters.Add("@blnActiveAEPension", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnActiveAEPension", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnActiveAEPension;
                }
                if (vdrEmployee.IsNull("blnImpracticalToReportWork"))
                {
                    rcmd.Parameters.Add("@blnImpracticalToReportWork", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnImpracticalToReportWork", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnImpracticalToReportWork;
                }
                // strOptoutRef falls back to an empty string.
                if (vdrEmployee.IsNull("strOptoutRef"))
                {
                    rcmd.Parameters.Add("@strOptoutRef", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strOptoutRef", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strOptoutRef;
                }
                // blnOldPayrollIDUnknown falls back to false.
                if (vdrEmployee.IsNull("blnOldPayrollIDUnknown"))
                {
                    rcmd.Parameters.Add("@blnOldPayrollIDUnknown", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnOldPayrollIDUnknown", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnOldPayrollIDUnknown;
                }
                // dtmEJPostponementDate uses the shared default date when null.
                if (vdrEmployee.IsNull("dtmEJPostponementDate"))
                {
                    rcmd.Parameters.Add("@dtmEJPostponementDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEJPostponementDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmEJPostponementDate;
                }
                // blnQualTransferToAE, blnPostponementLetterReceived and
                // blnPensionProviderNotifiedLeaver are independent Bit parameters.
                if (vdrEmployee.IsNull("blnQualTransferToAE"))
                {
                    rcmd.Parameters.Add("@blnQualTransferToAE", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnQualTransferToAE", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnQualTransferToAE;
                }
                if (vdrEmployee.IsNull("blnPostponementLetterReceived"))
                {
                    rcmd.Parameters.Add("@blnPostponementLetterReceived", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPostponementLetterReceived", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnPostponementLetterReceived;
                }
                if (vdrEmployee.IsNull("blnPensionProviderNotifiedLeaver"))
                {
                    rcmd.Parameters.Add("@blnPensionProviderNotifiedLeaver", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensionProviderNotifiedLeaver", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnPensionProviderNotifiedLeaver;
                }
                // dtmContractualEnrolment falls back to the shared default date.
                if (vdrEmployee.IsNull("dtmContractualEnrolment"))
                {
                    rcmd.Parameters.Add("@dtmContractualEnrolment", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmContractualEnrolment", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmContractualEnrolment;
                }
                // lngNOWPensionRecordType and lngRetirementAge are Int parameters. A null
                // lngRetirementAge sends 0, not a computed age.
                if (vdrEmployee.IsNull("lngNOWPensionRecordType"))
                {
                    rcmd.Parameters.Add("@lngNOWPensionRecordType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNOWPensionRecordType", System.Data.SqlDbType.Int).Value = vdrEmployee.lngNOWPensionRecordType;
                }
                if (vdrEmployee.IsNull("lngRetirementAge"))
                {
                    rcmd.Parameters.Add("@lngRetirementAge", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngRetirementAge", System.Data.SqlDbType.Int).Value = vdrEmployee.lngRetirementAge;
                }
                // dtmAESchemeJoinDate and dtmAEEmployeeEligibleDate are separate dates, each the
                // shared default when null.
                if (vdrEmployee.IsNull("dtmAESchemeJoinDate"))
                {
                    rcmd.Parameters.Add("@dtmAESchemeJoinDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmAESchemeJoinDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmAESchemeJoinDate;
                }
                if (vdrEmployee.IsNull("dtmAEEmployeeEligibleDate"))
                {
                    rcmd.Parameters.Add("@dtmAEEmployeeEligibleDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmAEEmployeeEligibleDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmAEEmployeeEligibleDate;
                }
                // dblQualifyingEarnings is a Float with a 0.0 fallback and is not derived from the
                // pay values above.
                if (vdrEmployee.IsNull("dblQualifyingEarnings"))
                {
                    rcmd.Parameters.Add("@dblQualifyingEarnings", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblQualifyingEarnings", System.Data.SqlDbType.Float).Value = vdrEmployee.dblQualifyingEarnings;
                }
                // dtmCategorisationDate uses the shared default date when null.
                if (vdrEmployee.IsNull("dtmCategorisationDate"))
                {
                    rcmd.Parameters.Add("@dtmCategorisationDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCategorisationDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmCategorisationDate;
                }
                // strVATNumber falls back to an empty string.
                if (vdrEmployee.IsNull("strVATNumber"))
                {
                    rcmd.Parameters.Add("@strVATNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVATNumber", System.Data.SqlDbType.NVarChar).Value = vdrEmployee.strVATNumber;
                }
                // dtmDateSetToLeft is separate from dtmLeaveDate; each gets its own fallback.
                if (vdrEmployee.IsNull("dtmDateSetToLeft"))
                {
                    rcmd.Parameters.Add("@dtmDateSetToLeft", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateSetToLeft", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmDateSetToLeft;
                }
                // lngWPKEmployee is one of three BigInt parameters, with lngWFKCompany and
                // lngWFKPortalRegistration. The fallback literal 0 is an int, which SqlClient
                // converts to bigint when sending, so a null gives @lngWPKEmployee = 0.
                if (vdrEmployee.IsNull("lngWPKEmployee"))
                {
                    rcmd.Parameters.Add("@lngWPKEmployee", System.Data.SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKEmployee", System.Data.SqlDbType.BigInt).Value = vdrEmployee.lngWPKEmployee;
                }
                // dtmBFAlreadyPayingIntoAEScheme and dtmBFAlreadyPayingIntoQualifyingScheme are
                // independent dates, each defaulted on its own.
                if (vdrEmployee.IsNull("dtmBFAlreadyPayingIntoAEScheme"))
                {
                    rcmd.Parameters.Add("@dtmBFAlreadyPayingIntoAEScheme", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmBFAlreadyPayingIntoAEScheme", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmBFAlreadyPayingIntoAEScheme;
                }
                if (vdrEmployee.IsNull("dtmBFAlreadyPayingIntoQualifyingScheme"))
                {
                    rcmd.Parameters.Add("@dtmBFAlreadyPayingIntoQualifyingScheme", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmBFAlreadyPayingIntoQualifyingScheme", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmBFAlreadyPayingIntoQualifyingScheme;
                }
                // dblAlreadyPaidEEPension, dblAlreadyPaidERPension and dblAlreadyPaidAVCPension
                // are three Float parameters. No sum is formed here, so 10.0, DBNull and 2.5 send
                // 10.0, 0.0 and 2.5.
                if (vdrEmployee.IsNull("dblAlreadyPaidEEPension"))
                {
                    rcmd.Parameters.Add("@dblAlreadyPaidEEPension", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAlreadyPaidEEPension", System.Data.SqlDbType.Float).Value = vdrEmployee.dblAlreadyPaidEEPension;
                }
                if (vdrEmployee.IsNull("dblAlreadyPaidERPension"))
                {
                    rcmd.Parameters.Add("@dblAlreadyPaidERPension", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAlreadyPaidERPension", System.Data.SqlDbType.Float).Value = vdrEmployee.dblAlreadyPaidERPension;
                }
                if (vdrEmployee.IsNull("dblAlreadyPaidAVCPension"))
                {
                    rcmd.Parameters.Add("@dblAlreadyPaidAVCPension", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAlreadyPaidAVCPension", System.Data.SqlDbType.Float).Value = vdrEmployee.dblAlreadyPaidAVCPension;
                }
                // lngenmPortalRowStatus is sent as a plain Int; a null becomes 0 whatever values
                // the column normally holds.
                if (vdrEmployee.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", System.Data.SqlDbType.Int).Value = vdrEmployee.lngenmPortalRowStatus;
                }
                // dtmEnrolWorkersSubmissionSent falls back to the shared default date.
                if (vdrEmployee.IsNull("dtmEnrolWorkersSubmissionSent"))
                {
                    rcmd.Parameters.Add("@dtmEnrolWorkersSubmissionSent", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEnrolWorkersSubmissionSent", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmEnrolWorkersSubmissionSent;
                }
                // lngenmStudentLoanPlanType is an Int with a 0 fallback, separate from
                // blnStudentLoan and the student-loan dates.
                if (vdrEmployee.IsNull("lngenmStudentLoanPlanType"))
                {
                    rcmd.Parameters.Add("@lngenmStudentLoanPlanType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmStudentLoanPlanType", System.Data.SqlDbType.Int).Value = vdrEmployee.lngenmStudentLoanPlanType;
                }
                // dtmApprenticeshipEndDate uses the shared default date when null.
                if (vdrEmployee.IsNull("dtmApprenticeshipEndDate"))
                {
                    rcmd.Parameters.Add("@dtmApprenticeshipEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmApprenticeshipEndDate", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmApprenticeshipEndDate;
                }
                // lngenm3YearReenromentStatus keeps this exact spelling for both the column and
                // the parameter; it falls back to 0.
                if (vdrEmployee.IsNull("lngenm3YearReenromentStatus"))
                {
                    rcmd.Parameters.Add("@lngenm3YearReenromentStatus", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenm3YearReenromentStatus", System.Data.SqlDbType.Int).Value = vdrEmployee.lngenm3YearReenromentStatus;
                }
                // lngWFKCompany is BigInt, unlike the Int lngFKCompany at the top; the two columns
                // are copied independently.
                if (vdrEmployee.IsNull("lngWFKCompany"))
                {
                    rcmd.Parameters.Add("@lngWFKCompany", System.Data.SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKCompany", System.Data.SqlDbType.BigInt).Value = vdrEmployee.lngWFKCompany;
                }
                // strAutoEnrolmentNotes is the second NText parameter, after strNotes, and falls
                // back to an empty string.
                if (vdrEmployee.IsNull("strAutoEnrolmentNotes"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentNotes", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentNotes", System.Data.SqlDbType.NText).Value = vdrEmployee.strAutoEnrolmentNotes;
                }
                // blnNoPostponement falls back to false.
                if (vdrEmployee.IsNull("blnNoPostponement"))
                {
                    rcmd.Parameters.Add("@blnNoPostponement", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNoPostponement", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnNoPostponement;
                }
                // lngWFKPortalRegistration is the third BigInt parameter, with the same int 0
                // fallback as the other two.
                if (vdrEmployee.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", System.Data.SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", System.Data.SqlDbType.BigInt).Value = vdrEmployee.lngWFKPortalRegistration;
                }
                // blnLeaverSubmittedToPensionSync is a Bit, while
                // lngFKPensionSyncTransactionWhereLeaverSubmitted below is an Int; nothing links
                // the flag to the number.
                if (vdrEmployee.IsNull("blnLeaverSubmittedToPensionSync"))
                {
                    rcmd.Parameters.Add("@blnLeaverSubmittedToPensionSync", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLeaverSubmittedToPensionSync", System.Data.SqlDbType.Bit).Value = vdrEmployee.blnLeaverSubmittedToPensionSync;
                }
                if (vdrEmployee.IsNull("lngFKPensionSyncTransactionWhereLeaverSubmitted"))
                {
                    rcmd.Parameters.Add("@lngFKPensionSyncTransactionWhereLeaverSubmitted", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionSyncTransactionWhereLeaverSubmitted", System.Data.SqlDbType.Int).Value = vdrEmployee.lngFKPensionSyncTransactionWhereLeaverSubmitted;
                }
                // lngPeriodAEAssessWorkersTurnedOn and lngOptOutViaAPI are Int parameters with a 0
                // fallback.
                if (vdrEmployee.IsNull("lngPeriodAEAssessWorkersTurnedOn"))
                {
                    rcmd.Parameters.Add("@lngPeriodAEAssessWorkersTurnedOn", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPeriodAEAssessWorkersTurnedOn", System.Data.SqlDbType.Int).Value = vdrEmployee.lngPeriodAEAssessWorkersTurnedOn;
                }
                if (vdrEmployee.IsNull("lngOptOutViaAPI"))
                {
                    rcmd.Parameters.Add("@lngOptOutViaAPI", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngOptOutViaAPI", System.Data.SqlDbType.Int).Value = vdrEmployee.lngOptOutViaAPI;
                }
                // dblTaxableBenefitsYTD is a Float with a 0.0 fallback.
                if (vdrEmployee.IsNull("dblTaxableBenefitsYTD"))
                {
                    rcmd.Parameters.Add("@dblTaxableBenefitsYTD", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTaxableBenefitsYTD", System.Data.SqlDbType.Float).Value = vdrEmployee.dblTaxableBenefitsYTD;
                }
                // This is the last column added. To carry a new column, copy one block with the
                // matching column name, @ parameter name, SqlDbType and fallback; the command text
                // must also reference the new parameter.
                if (vdrEmployee.IsNull("dtmDateAEAssessWorkersTurnedOn"))
                {
                    rcmd.Parameters.Add("@dtmDateAEAssessWorkersTurnedOn", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateAEAssessWorkersTurnedOn", System.Data.SqlDbType.DateTime).Value = vdrEmployee.dtmDateAEAssessWorkersTurnedOn;
                }
            }
            catch (SqlException rex)
            {
                // SqlException is caught before the general Exception clause, which C# requires
                // because a specific catch placed after a general one does not compile. Both
                // clauses end by rethrowing the exception they caught.
                aRet = false;
                throw (rex);
            }
            catch (Exception ex)
            {
                aRet = false;
                throw (ex);
            }
            // Reached only when every Add succeeded. The command now holds one parameter per
            // column, 201 in all, plus @lngPK first when the operation was Update.
            return aRet;
        }
    }
}
