/*
 * Fills a caller-supplied SqlCommand with one Int parameter for each integer lngFK column of a
 * typed company GL row, so the command can write that row. Every column is handled the same way: a
 * null column becomes 0 and a set column passes its value through, so none of these parameters
 * carries NULL. The primary key parameter is added only for updates, so insert command text must
 * not refer to @lngPK. The method only adds parameters and returns; executing the command, and any
 * connection or transaction, is left to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no state, so one instance can serve any number of rows; each SetParameter call works
    /// only on the command and row it is given.
    /// </summary>
    class clsDALCompanyStandardGLParameter
    {
        #region SetParameter

        /// <summary>
        /// Returns true once every parameter is added; any exception is caught and rethrown, so a
        /// caller sees the exception rather than a false result. Calls append to rcmd.Parameters
        /// and never clear it, so the command should be fresh or cleared before each row, otherwise
        /// the same names are added again.
        /// </summary>
        public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean mblnUpdated = true;

            try
            {
                // Only an update needs @lngPK to pick the row to change. For an insert or any
                // other enmSQLOperation value the parameter is left off, so command text for those
                // operations must not reference @lngPK or execution fails for a missing parameter.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so on update the row's
                    // lngPKCompanyStandardGL must hold a value; reading a null column through a
                    // typed property throws StrongTypingException.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyStandardGL.lngPKCompanyStandardGL;
                }

                // Each column is tested by name with IsNull before its typed property is read,
                // because the typed getter throws on a null value. The string must match a column
                // in the row's table exactly, or the lookup itself throws.
                if (vdrCompanyStandardGL.IsNull("lngFKCompany"))
                {
                    // A null company reference is sent as 0 rather than DBNull, so a row with no
                    // company is stored with 0 in that column.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The value passes through unchanged. For example, lngFKCompany 12 gives
                    // @lngFKCompany = 12, while a null column gives 0 as above.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKCompany;
                }

                // The lngFKBS_ columns start here, each with the same null-to-0 rule. Every
                // parameter name is the column name prefixed with @, so adding a column means
                // adding a matching block here and a matching name in the command text.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_TaxPaid"))
                {
                    rcmd.Parameters.Add("@lngFKBS_TaxPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_TaxPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_TaxPaid;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_NetEmployeeNI"))
                {
                    rcmd.Parameters.Add("@lngFKBS_NetEmployeeNI", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_NetEmployeeNI", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_NetEmployeeNI;
                }

                // Employee and employer columns are separate parameters. Each block repeats one
                // name three times (IsNull string, parameter, property), and editing only one of
                // them when copying a block would send one column's value under another's name or
                // throw on lookup.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_NetEmployerNI"))
                {
                    rcmd.Parameters.Add("@lngFKBS_NetEmployerNI", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_NetEmployerNI", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_NetEmployerNI;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_EmployeePension"))
                {
                    rcmd.Parameters.Add("@lngFKBS_EmployeePension", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_EmployeePension", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_EmployeePension;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_EmployerPension"))
                {
                    rcmd.Parameters.Add("@lngFKBS_EmployerPension", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_EmployerPension", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_EmployerPension;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_StudentLoan"))
                {
                    rcmd.Parameters.Add("@lngFKBS_StudentLoan", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_StudentLoan", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_StudentLoan;
                }

                // A row holding an actual 0 and a row holding null both send 0, so the database
                // cannot tell those two cases apart for any of these columns.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_NetPay"))
                {
                    rcmd.Parameters.Add("@lngFKBS_NetPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_NetPay", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_NetPay;
                }

                // Recovery and Compensation columns come in pairs for SMP, SAP, SPP and ASP; SSP
                // has only a Recovery column in this group, with no Compensation partner.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_SSPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SSPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SSPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SSPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_SMPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SMPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SMPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SMPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_SMPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SMPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SMPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SMPCompensation;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_SAPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SAPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SAPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SAPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_SAPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SAPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SAPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SAPCompensation;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_SPPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SPPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SPPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SPPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_SPPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SPPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SPPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SPPCompensation;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_ASPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_ASPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_ASPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_ASPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_ASPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_ASPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_ASPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_ASPCompensation;
                }

                // The AEO and loan deduction columns close the first lngFKBS_ run; more lngFKBS_
                // columns appear again near the end of the method, after the lngFKPL_ group.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_AEODeductions"))
                {
                    rcmd.Parameters.Add("@lngFKBS_AEODeductions", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_AEODeductions", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_AEODeductions;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_LoanDeductions"))
                {
                    rcmd.Parameters.Add("@lngFKBS_LoanDeductions", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_LoanDeductions", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_LoanDeductions;
                }

                // The lngFKPL_ columns start here and are handled exactly like the lngFKBS_ ones.
                // Several names (NetEmployerNI, EmployerPension, and the Recovery and Compensation
                // pairs) exist under both prefixes, so only the prefix keeps those parameters
                // distinct.
                if (vdrCompanyStandardGL.IsNull("lngFKPL_BasicPay"))
                {
                    rcmd.Parameters.Add("@lngFKPL_BasicPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_BasicPay", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_BasicPay;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_TotalGrossPay"))
                {
                    rcmd.Parameters.Add("@lngFKPL_TotalGrossPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_TotalGrossPay", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_TotalGrossPay;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_EmployerPension"))
                {
                    rcmd.Parameters.Add("@lngFKPL_EmployerPension", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_EmployerPension", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_EmployerPension;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_NetEmployerNI"))
                {
                    rcmd.Parameters.Add("@lngFKPL_NetEmployerNI", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_NetEmployerNI", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_NetEmployerNI;
                }

                // AEOAdminCharges appears only under lngFKPL_, while the lngFKBS_ group has
                // AEODeductions instead.
                if (vdrCompanyStandardGL.IsNull("lngFKPL_AEOAdminCharges"))
                {
                    rcmd.Parameters.Add("@lngFKPL_AEOAdminCharges", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_AEOAdminCharges", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_AEOAdminCharges;
                }

                // The Paid columns run SSP, SMP, SAP, SPP and ASP here; the ShPP Paid column is
                // added separately at the end.
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SSPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SSPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SSPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SSPPaid;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SMPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SMPPaid;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SAPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SAPPaid;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SPPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SPPPaid;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_ASPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ASPPaid;
                }

                // These lngFKPL_ Recovery and Compensation entries mirror the lngFKBS_ set one for
                // one, including the lone SSP Recovery.
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SSPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SSPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SSPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SSPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SMPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SMPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SMPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SMPCompensation;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SAPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SAPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SAPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SAPCompensation;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SPPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SPPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_SPPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SPPCompensation;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_ASPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ASPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_ASPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ASPCompensation;
                }

                // This name has no underscore after PL, unlike its neighbours. The IsNull string,
                // the parameter name and the row property all use this same spelling, and the
                // command text must use it too, so renaming any one alone breaks the binding or
                // the column lookup.
                if (vdrCompanyStandardGL.IsNull("lngFKPLSalarayExchange"))
                {
                    rcmd.Parameters.Add("@lngFKPLSalarayExchange", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPLSalarayExchange", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPLSalarayExchange;
                }

                // The ShPP columns are grouped at the end rather than beside their lngFKBS_ and
                // lngFKPL_ counterparts. Because SqlClient binds parameters by name, this position
                // does not change which value each placeholder receives.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_ShPPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_ShPPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_ShPPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_ShPPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKBS_ShPPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_ShPPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_ShPPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_ShPPCompensation;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_ShPPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ShPPRecovery;
                }

                if (vdrCompanyStandardGL.IsNull("lngFKPL_ShPPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ShPPCompensation;
                }

                // This is the last parameter added. A row that gets this far without an exception
                // leaves the command holding one parameter per column in this method, plus @lngPK
                // on update.
                if (vdrCompanyStandardGL.IsNull("lngFKPL_ShPPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ShPPPaid;
                }
            }
            catch (SqlException et)
            {
                // The SqlException catch must come before the general one, because C# requires the
                // more specific type first. Both catches set the flag and rethrow the same
                // exception object, so callers can catch either type.
                mblnUpdated = false;
                throw et;
            }
            catch (Exception et)
            {
                mblnUpdated = false;
                throw et;
            }

            // Reached only when every Add succeeded, so the value returned here is always true.
            return mblnUpdated;
        }

        #endregion
    }
}
