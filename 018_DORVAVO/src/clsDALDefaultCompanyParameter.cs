/*
 * Copies one row of the default-company typed table onto a caller-supplied SqlCommand as named
 * parameters, one per column, so the caller can execute the command against the matching database
 * statement. The single method walks the columns in a fixed order. For each column it asks the row
 * whether the value is a database null, then adds either a type-appropriate placeholder (0, false,
 * 0.0, an empty string, or the shared date default from clsDefaultColumnValues) or the typed
 * property's value. The method sets neither the command's text nor its connection; it only appends
 * to its Parameters collection. The primary key parameter is added only when the operation is an
 * update.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields and keeps no state between calls, so one instance can serve any number of
    /// commands and rows, and calls from different threads share nothing through it.
    /// </summary>
    class clsDALDefaultCompanyParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts as true and is only set to false just before a rethrow. A normal return
            // therefore always carries true.
            bool blnValue = true;

            // Everything that can fail sits inside this block. DataRow.IsNull with a column name
            // that the table does not have raises ArgumentException, and reading a typed property
            // on a detached or deleted row can also throw. Either failure is caught below and
            // passed on to the caller.
            try
            {
                // Any operation value other than Update gets no @lngPK. An insert-style command is
                // then built without a key value, and the caller's command text must not reference
                // @lngPK in that case, or execution fails with a missing-parameter error.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    //Primary key for update only
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngPKDefaultCompany;
                }

                // The check must come before the typed property is read. In a typed dataset, the
                // generated accessor for a column holding DBNull throws StrongTypingException
                // instead of returning a default. The column is named by a string, so a misspelt
                // or renamed column throws ArgumentException rather than being treated as null.
                // Renaming a column in the dataset means changing both this string and the
                // property used in the else branch.
                if (vdrDefaultCompany.IsNull("lngFKBankAccount"))
                {
                    // A null foreign key is sent as 0 rather than DBNull. For example, a row with
                    // no bank account chosen binds @lngFKBankAccount = 0. Any code that later
                    // reads the stored value must treat 0 as meaning "not set", and 0 must not be
                    // a real key in the referenced table.
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    // Reached only when the column holds a value, so the typed read cannot hit the
                    // DBNull exception. The property's int is boxed into the parameter's Value.
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKBankAccount;
                }

                // Like the other lngFKLU columns below, this lookup reference uses 0 as its
                // placeholder when unset, so a pay frequency lookup id of 0 cannot be told apart
                // from no choice.
                if (vdrDefaultCompany.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUPayFrequency;
                }

                // The two file-format lookups, BACS here and CHAPS next, are handled
                // independently. One can be null and sent as 0 while the other carries a real id.
                if (vdrDefaultCompany.IsNull("lngFKLUBACSFileFormat"))
                {
                    rcmd.Parameters.Add("@lngFKLUBACSFileFormat", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUBACSFileFormat", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUBACSFileFormat;
                }

                if (vdrDefaultCompany.IsNull("lngFKLUCHAPSFileFormat"))
                {
                    rcmd.Parameters.Add("@lngFKLUCHAPSFileFormat", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUCHAPSFileFormat", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUCHAPSFileFormat;
                }

                // The contact reference follows the same null-to-zero rule, so a saved row that
                // had no contact comes back from the database with 0 in this column, not null.
                if (vdrDefaultCompany.IsNull("lngFKContact"))
                {
                    rcmd.Parameters.Add("@lngFKContact", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKContact", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKContact;
                }

                // A null payslip report reference becomes 0. Code that picks a report by this id
                // has to handle 0 as "none selected".
                if (vdrDefaultCompany.IsNull("lngFKPayslipReport"))
                {
                    rcmd.Parameters.Add("@lngFKPayslipReport", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayslipReport", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKPayslipReport;
                }

                // Text columns use an empty string as the placeholder, so a null tax district is
                // stored as "" and a blank entry looks the same as a missing one. No size is given
                // for the NVarChar parameter, so SqlClient works the size out from the value it is
                // given.
                if (vdrDefaultCompany.IsNull("strTaxDistrict"))
                {
                    rcmd.Parameters.Add("@strTaxDistrict", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxDistrict", System.Data.SqlDbType.NVarChar).Value = vdrDefaultCompany.strTaxDistrict;
                }

                // The account office text follows the same rule: null becomes "", and any other
                // value is passed through unchanged, with no trimming.
                if (vdrDefaultCompany.IsNull("strAccountOffice"))
                {
                    rcmd.Parameters.Add("@strAccountOffice", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountOffice", System.Data.SqlDbType.NVarChar).Value = vdrDefaultCompany.strAccountOffice;
                }

                // Bit columns default to false when null, so an unset flag is indistinguishable
                // from an explicit "no". For example, a null blnShowBACSHeader binds
                // @blnShowBACSHeader = false.
                if (vdrDefaultCompany.IsNull("blnShowBACSHeader"))
                {
                    rcmd.Parameters.Add("@blnShowBACSHeader", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowBACSHeader", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnShowBACSHeader;
                }

                // An integer setting rather than a foreign key; a null value binds 0, which the
                // reading side must accept as a valid choice or as unset.
                if (vdrDefaultCompany.IsNull("lngNICMethod"))
                {
                    rcmd.Parameters.Add("@lngNICMethod", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNICMethod", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngNICMethod;
                }

                // Another flag that maps null to false. The bool from the typed property is stored
                // as the Bit parameter's Value.
                if (vdrDefaultCompany.IsNull("blnSERelief"))
                {
                    rcmd.Parameters.Add("@blnSERelief", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSERelief", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnSERelief;
                }

                // The scheme type integer defaults to 0 when null, so 0 is the value a new or
                // blank row carries into the database.
                if (vdrDefaultCompany.IsNull("lngSchemeType"))
                {
                    rcmd.Parameters.Add("@lngSchemeType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSchemeType", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngSchemeType;
                }

                // This display flag is independent of blnForenamesOnPayslip further down. Each has
                // its own column and parameter, and neither is derived from the other here.
                if (vdrDefaultCompany.IsNull("blnDisplayForenames"))
                {
                    rcmd.Parameters.Add("@blnDisplayForenames", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDisplayForenames", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnDisplayForenames;
                }

                // A null staff number length is sent as 0. Code that formats staff numbers from
                // this setting sees 0 whenever the user never set it.
                if (vdrDefaultCompany.IsNull("lngStaffNoLength"))
                {
                    rcmd.Parameters.Add("@lngStaffNoLength", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngStaffNoLength", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngStaffNoLength;
                }

                // A null calculation type integer binds 0, the same placeholder used for every
                // integer column in this method.
                if (vdrDefaultCompany.IsNull("lngCalculationType"))
                {
                    rcmd.Parameters.Add("@lngCalculationType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCalculationType", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngCalculationType;
                }

                // Float parameters use the double literal 0.0 as their placeholder, so the boxed
                // Value is a double, which matches the type SqlDbType.Float maps to. With a plain
                // 0 the Value would be a boxed int instead.
                if (vdrDefaultCompany.IsNull("dblRounding"))
                {
                    rcmd.Parameters.Add("@dblRounding", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblRounding", System.Data.SqlDbType.Float).Value = vdrDefaultCompany.dblRounding;
                }

                // The print and display flags from here to blnCalcAuditNINetRebate all follow the
                // null-to-false rule. A row created without setting them stores false for each
                // one.
                if (vdrDefaultCompany.IsNull("blnPayifNoHours"))
                {
                    rcmd.Parameters.Add("@blnPayifNoHours", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayifNoHours", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnPayifNoHours;
                }

                // blnSinglePayslipPerPage binds false when null and otherwise takes the typed bool
                // unchanged.
                if (vdrDefaultCompany.IsNull("blnSinglePayslipPerPage"))
                {
                    rcmd.Parameters.Add("@blnSinglePayslipPerPage", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSinglePayslipPerPage", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnSinglePayslipPerPage;
                }

                if (vdrDefaultCompany.IsNull("blnForenamesOnPayslip"))
                {
                    rcmd.Parameters.Add("@blnForenamesOnPayslip", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnForenamesOnPayslip", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnForenamesOnPayslip;
                }

                if (vdrDefaultCompany.IsNull("blnShowPayMethod"))
                {
                    rcmd.Parameters.Add("@blnShowPayMethod", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowPayMethod", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnShowPayMethod;
                }

                // A null blnPrintZeroNetPay is sent as false, so the stored setting reads as "off"
                // unless the row explicitly holds true.
                if (vdrDefaultCompany.IsNull("blnPrintZeroNetPay"))
                {
                    rcmd.Parameters.Add("@blnPrintZeroNetPay", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintZeroNetPay", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnPrintZeroNetPay;
                }

                if (vdrDefaultCompany.IsNull("blnPrintSecurityPayslipBoxes"))
                {
                    rcmd.Parameters.Add("@blnPrintSecurityPayslipBoxes", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintSecurityPayslipBoxes", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnPrintSecurityPayslipBoxes;
                }

                if (vdrDefaultCompany.IsNull("blnPrintSalutation"))
                {
                    rcmd.Parameters.Add("@blnPrintSalutation", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintSalutation", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnPrintSalutation;
                }

                if (vdrDefaultCompany.IsNull("blnSuppressTitles"))
                {
                    rcmd.Parameters.Add("@blnSuppressTitles", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressTitles", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnSuppressTitles;
                }

                // The holiday pay and holiday credits flags, here and next, are separate columns
                // with separate parameters. Setting one does not affect the other.
                if (vdrDefaultCompany.IsNull("blnShowHolidayPay"))
                {
                    rcmd.Parameters.Add("@blnShowHolidayPay", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowHolidayPay", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnShowHolidayPay;
                }

                if (vdrDefaultCompany.IsNull("blnShowHolidayCredits"))
                {
                    rcmd.Parameters.Add("@blnShowHolidayCredits", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowHolidayCredits", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnShowHolidayCredits;
                }

                // blnShowEmployersPension follows the same pattern: a null value is sent as false.
                if (vdrDefaultCompany.IsNull("blnShowEmployersPension"))
                {
                    rcmd.Parameters.Add("@blnShowEmployersPension", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowEmployersPension", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnShowEmployersPension;
                }

                if (vdrDefaultCompany.IsNull("blnPageThrowSections"))
                {
                    rcmd.Parameters.Add("@blnPageThrowSections", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPageThrowSections", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnPageThrowSections;
                }

                // The column name and the parameter name are spelt the same way here,
                // blnSupressSupercededP11. Both must keep that exact spelling, because one is
                // matched against the dataset table and the other against the command text.
                if (vdrDefaultCompany.IsNull("blnSupressSupercededP11"))
                {
                    rcmd.Parameters.Add("@blnSupressSupercededP11", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSupressSupercededP11", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnSupressSupercededP11;
                }

                if (vdrDefaultCompany.IsNull("blnSuppressTitleShading"))
                {
                    rcmd.Parameters.Add("@blnSuppressTitleShading", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressTitleShading", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnSuppressTitleShading;
                }

                // A null blnShowEeCostIRRem is sent as false. This flag is handled separately from
                // blnYTDIRRem further down.
                if (vdrDefaultCompany.IsNull("blnShowEeCostIRRem"))
                {
                    rcmd.Parameters.Add("@blnShowEeCostIRRem", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowEeCostIRRem", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnShowEeCostIRRem;
                }

                if (vdrDefaultCompany.IsNull("blnShowAddressOnPayrollLabels"))
                {
                    rcmd.Parameters.Add("@blnShowAddressOnPayrollLabels", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowAddressOnPayrollLabels", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnShowAddressOnPayrollLabels;
                }

                // This is the last of the display flags before the GL code block. A null value
                // binds false, like the flags before it.
                if (vdrDefaultCompany.IsNull("blnCalcAuditNINetRebate"))
                {
                    rcmd.Parameters.Add("@blnCalcAuditNINetRebate", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCalcAuditNINetRebate", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnCalcAuditNINetRebate;
                }

                // The GL code text comes first, followed by five lengths and five positions for
                // its segments. They are all stored as separate columns, and nothing here checks
                // that the lengths and positions agree with each other or with the text.
                if (vdrDefaultCompany.IsNull("strGLCode"))
                {
                    rcmd.Parameters.Add("@strGLCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strGLCode", System.Data.SqlDbType.NVarChar).Value = vdrDefaultCompany.strGLCode;
                }

                // Each segment length below defaults to 0 when null. For example, a row that sets
                // only the company segment length to 3 binds @lngGLCodeCompanyLength = 3 and 0 for
                // the division, department, location and event lengths.
                if (vdrDefaultCompany.IsNull("lngGLCodeCompanyLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyLength", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyLength", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeCompanyLength;
                }

                // The division segment length follows the same null-to-zero rule as the company
                // length.
                if (vdrDefaultCompany.IsNull("lngGLCodeDivisionLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionLength", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionLength", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeDivisionLength;
                }

                // The department segment length binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngGLCodeDepartmentLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentLength", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentLength", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeDepartmentLength;
                }

                // The location segment length binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngGLCodeLocationLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationLength", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationLength", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeLocationLength;
                }

                // The event segment length binds 0 when null, so a row with no event segment
                // stores 0 here.
                if (vdrDefaultCompany.IsNull("lngGLCodeEventLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeEventLength", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeEventLength", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeEventLength;
                }

                // The positions mirror the lengths, and each also defaults to 0 when null. A
                // stored 0 can therefore mean either an unset position or a real position numbered
                // 0; this method gives no way to tell them apart.
                if (vdrDefaultCompany.IsNull("lngGLCodeCompanyPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyPosition", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyPosition", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeCompanyPosition;
                }

                // The division segment position binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngGLCodeDivisionPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionPosition", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionPosition", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeDivisionPosition;
                }

                // The department segment position binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngGLCodeDepartmentPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentPosition", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentPosition", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeDepartmentPosition;
                }

                // The location segment position binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngGLCodeLocationPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationPosition", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationPosition", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeLocationPosition;
                }

                // The event segment position binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngGLCodeEventPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeEventPosition", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeEventPosition", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngGLCodeEventPosition;
                }

                // Date columns do not fall back to a literal. A null value binds
                // clsDefaultColumnValues.dtm_DEFAULT_VALUE instead, so every null date in this
                // method stores that one shared value. Any code that tests for an unset date must
                // compare against the same constant.
                if (vdrDefaultCompany.IsNull("dtmFirstWeeklyPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstWeeklyPayslipDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstWeeklyPayslipDate", System.Data.SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstWeeklyPayslipDate;
                }

                // The payslip date and the pay period end date for each frequency are sent as
                // separate parameters. Either one can fall back to the default while the other
                // holds a real date.
                if (vdrDefaultCompany.IsNull("dtmFirstWeeklyPayPeriodEndDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstWeeklyPayPeriodEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstWeeklyPayPeriodEndDate", System.Data.SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstWeeklyPayPeriodEndDate;
                }

                // The two-weekly payslip date falls back to the shared date default when null.
                if (vdrDefaultCompany.IsNull("dtmFirstTwoWeeklyPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstTwoWeeklyPayslipDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstTwoWeeklyPayslipDate", System.Data.SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstTwoWeeklyPayslipDate;
                }

                // The two-weekly pay period end date falls back to the shared date default when
                // null.
                if (vdrDefaultCompany.IsNull("dtmFirstTwoWeeklyPayPeriodEndDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstTwoWeeklyPayPeriodEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstTwoWeeklyPayPeriodEndDate", System.Data.SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstTwoWeeklyPayPeriodEndDate;
                }

                // The four-weekly pair, here and next, follows the same rule, each date falling
                // back to the shared default on its own.
                if (vdrDefaultCompany.IsNull("dtmFirstFourWeeklyPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstFourWeeklyPayslipDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstFourWeeklyPayslipDate", System.Data.SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstFourWeeklyPayslipDate;
                }

                if (vdrDefaultCompany.IsNull("dtmFirstFourWeeklyPayPeriodEndDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstFourWeeklyPayPeriodEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstFourWeeklyPayPeriodEndDate", System.Data.SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstFourWeeklyPayPeriodEndDate;
                }

                // The monthly pair is last. lngenmMonthlyPayslipDateSetting near the end of this
                // method is a separate column and is not combined with these dates here.
                if (vdrDefaultCompany.IsNull("dtmFirstMonthlyPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstMonthlyPayslipDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstMonthlyPayslipDate", System.Data.SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstMonthlyPayslipDate;
                }

                if (vdrDefaultCompany.IsNull("dtmFirstMonthlyPayPeriodEndDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstMonthlyPayPeriodEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstMonthlyPayPeriodEndDate", System.Data.SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstMonthlyPayPeriodEndDate;
                }

                // Both lngFKTaxDistrict and the text strTaxDistrict above are sent. Neither is
                // derived from the other in this method, so the caller is responsible for keeping
                // them consistent.
                if (vdrDefaultCompany.IsNull("lngFKTaxDistrict"))
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKTaxDistrict;
                }

                // The company GL code text is a separate column from strGLCode and defaults to ""
                // on its own when null.
                if (vdrDefaultCompany.IsNull("strCompanyGLCode"))
                {
                    rcmd.Parameters.Add("@strCompanyGLCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyGLCode", System.Data.SqlDbType.NVarChar).Value = vdrDefaultCompany.strCompanyGLCode;
                }

                // These three integers, the date of each month, the week number of the month and
                // the day of the week, each default to 0 when null. No range check is made here,
                // so values outside calendar ranges are passed through as they are.
                if (vdrDefaultCompany.IsNull("lngDateOfEachMonth"))
                {
                    rcmd.Parameters.Add("@lngDateOfEachMonth", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngDateOfEachMonth", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngDateOfEachMonth;
                }

                // The week number of the month binds 0 when null and is otherwise passed through
                // without a range check.
                if (vdrDefaultCompany.IsNull("lngWeekNumberOfMonth"))
                {
                    rcmd.Parameters.Add("@lngWeekNumberOfMonth", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeekNumberOfMonth", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngWeekNumberOfMonth;
                }

                // The day of week binds 0 when null. No mapping to a .NET DayOfWeek value is
                // applied, so the stored number is exactly the row's integer.
                if (vdrDefaultCompany.IsNull("lngDayOfWeek"))
                {
                    rcmd.Parameters.Add("@lngDayOfWeek", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngDayOfWeek", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngDayOfWeek;
                }

                // The CHAPS advice indicator flag binds false when null.
                if (vdrDefaultCompany.IsNull("blnCHAPSAdviceIndicator"))
                {
                    rcmd.Parameters.Add("@blnCHAPSAdviceIndicator", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCHAPSAdviceIndicator", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnCHAPSAdviceIndicator;
                }

                if (vdrDefaultCompany.IsNull("blnYTDIRRem"))
                {
                    rcmd.Parameters.Add("@blnYTDIRRem", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnYTDIRRem", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnYTDIRRem;
                }

                // The flag is used by its column name exactly as written, blnWindowedOHPZ1, in
                // both the IsNull check and the parameter name.
                if (vdrDefaultCompany.IsNull("blnWindowedOHPZ1"))
                {
                    rcmd.Parameters.Add("@blnWindowedOHPZ1", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWindowedOHPZ1", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnWindowedOHPZ1;
                }

                if (vdrDefaultCompany.IsNull("blnBACSListDates"))
                {
                    rcmd.Parameters.Add("@blnBACSListDates", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBACSListDates", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnBACSListDates;
                }

                if (vdrDefaultCompany.IsNull("blnShowERNI"))
                {
                    rcmd.Parameters.Add("@blnShowERNI", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowERNI", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnShowERNI;
                }

                // The basic pay adjustment is an integer column here, not a Float, so it binds 0
                // when null and cannot carry a fractional value through this parameter.
                if (vdrDefaultCompany.IsNull("lngBasicPayAdjustment"))
                {
                    rcmd.Parameters.Add("@lngBasicPayAdjustment", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBasicPayAdjustment", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngBasicPayAdjustment;
                }

                if (vdrDefaultCompany.IsNull("blnThreePartP45Stat"))
                {
                    rcmd.Parameters.Add("@blnThreePartP45Stat", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnThreePartP45Stat", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnThreePartP45Stat;
                }

                if (vdrDefaultCompany.IsNull("blnExcludeOnHold"))
                {
                    rcmd.Parameters.Add("@blnExcludeOnHold", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnExcludeOnHold", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnExcludeOnHold;
                }

                // blnDEOFormat binds false when null.
                if (vdrDefaultCompany.IsNull("blnDEOFormat"))
                {
                    rcmd.Parameters.Add("@blnDEOFormat", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDEOFormat", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnDEOFormat;
                }

                // A null blnEmailPayslipToEmp binds false. This flag is a separate column from the
                // mailing text parameters near the end of the method.
                if (vdrDefaultCompany.IsNull("blnEmailPayslipToEmp"))
                {
                    rcmd.Parameters.Add("@blnEmailPayslipToEmp", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmailPayslipToEmp", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnEmailPayslipToEmp;
                }

                // Employee default flags such as salaried and irregular payment start here. Each
                // one maps null to false independently.
                if (vdrDefaultCompany.IsNull("blnSalaried"))
                {
                    rcmd.Parameters.Add("@blnSalaried", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaried", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnSalaried;
                }

                if (vdrDefaultCompany.IsNull("blnIrregularPayment"))
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnIrregularPayment;
                }

                // This is the only text parameter typed NChar rather than NVarChar or NText. The
                // value is sent as a string, with "" when null, and the SqlDbType must be kept in
                // line with the column type if that column ever changes.
                if (vdrDefaultCompany.IsNull("strNormalHoursWorked"))
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", System.Data.SqlDbType.NChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", System.Data.SqlDbType.NChar).Value = vdrDefaultCompany.strNormalHoursWorked;
                }

                if (vdrDefaultCompany.IsNull("blnHolidayHours"))
                {
                    rcmd.Parameters.Add("@blnHolidayHours", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayHours", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnHolidayHours;
                }

                // Holiday allowance, pay rate and standard hours are doubles with a 0.0
                // placeholder. For example, a null dblPayRate binds @dblPayRate = 0.0, so a zero
                // rate and an unset rate look the same in the database.
                if (vdrDefaultCompany.IsNull("dblHolsAllowance"))
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", System.Data.SqlDbType.Float).Value = vdrDefaultCompany.dblHolsAllowance;
                }

                // The payment method lookup reference uses 0 when null, the same rule as the other
                // lngFKLU columns.
                if (vdrDefaultCompany.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUPaymentMethod;
                }

                if (vdrDefaultCompany.IsNull("dblPayRate"))
                {
                    rcmd.Parameters.Add("@dblPayRate", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPayRate", System.Data.SqlDbType.Float).Value = vdrDefaultCompany.dblPayRate;
                }

                if (vdrDefaultCompany.IsNull("dblStdHours"))
                {
                    rcmd.Parameters.Add("@dblStdHours", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblStdHours", System.Data.SqlDbType.Float).Value = vdrDefaultCompany.dblStdHours;
                }

                // The pension scheme type lookup reference binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngFKLUPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUPensionSchemeType;
                }

                // The flags from here to blnP11DDue each map null to false on their own; no flag
                // is set or cleared because of another flag's value.
                if (vdrDefaultCompany.IsNull("blnFreeOfTaxPayments"))
                {
                    rcmd.Parameters.Add("@blnFreeOfTaxPayments", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFreeOfTaxPayments", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnFreeOfTaxPayments;
                }

                if (vdrDefaultCompany.IsNull("blnExpensesorBenefits"))
                {
                    rcmd.Parameters.Add("@blnExpensesorBenefits", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnExpensesorBenefits", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnExpensesorBenefits;
                }

                if (vdrDefaultCompany.IsNull("blnEmpOutOfUK"))
                {
                    rcmd.Parameters.Add("@blnEmpOutOfUK", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmpOutOfUK", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnEmpOutOfUK;
                }

                if (vdrDefaultCompany.IsNull("blnEmpPaidtoThirdParty"))
                {
                    rcmd.Parameters.Add("@blnEmpPaidtoThirdParty", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmpPaidtoThirdParty", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnEmpPaidtoThirdParty;
                }

                if (vdrDefaultCompany.IsNull("blnServicePayments"))
                {
                    rcmd.Parameters.Add("@blnServicePayments", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnServicePayments", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnServicePayments;
                }

                if (vdrDefaultCompany.IsNull("blnP11DDue"))
                {
                    rcmd.Parameters.Add("@blnP11DDue", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnP11DDue", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnP11DDue;
                }

                // The NI code lookup reference binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUNICode;
                }

                // A null blnHMRCPaymentQuarterly binds false.
                if (vdrDefaultCompany.IsNull("blnHMRCPaymentQuarterly"))
                {
                    rcmd.Parameters.Add("@blnHMRCPaymentQuarterly", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHMRCPaymentQuarterly", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnHMRCPaymentQuarterly;
                }

                // The quarterly report texts use NText, a type meant for long Unicode text, and
                // bind "" when null. Only the SqlDbType differs from the NVarChar columns; the
                // null handling is the same.
                if (vdrDefaultCompany.IsNull("strQuarterlyRptTextPayDirect"))
                {
                    rcmd.Parameters.Add("@strQuarterlyRptTextPayDirect", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strQuarterlyRptTextPayDirect", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strQuarterlyRptTextPayDirect;
                }

                // The second quarterly report text, strQuarterlyRptTextNotPD, also uses NText and
                // binds "" when null.
                if (vdrDefaultCompany.IsNull("strQuarterlyRptTextNotPD"))
                {
                    rcmd.Parameters.Add("@strQuarterlyRptTextNotPD", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strQuarterlyRptTextNotPD", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strQuarterlyRptTextNotPD;
                }

                // A null blnPayDirect binds false.
                if (vdrDefaultCompany.IsNull("blnPayDirect"))
                {
                    rcmd.Parameters.Add("@blnPayDirect", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayDirect", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnPayDirect;
                }

                // The weekly, two-weekly, four-weekly and monthly postponement integers each
                // default to 0 when null. No value is checked against another, so the four can
                // differ freely.
                if (vdrDefaultCompany.IsNull("lngWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponement", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponement", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngWeeklyPostponement;
                }

                // The two-weekly postponement binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngTwoWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponement", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponement", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngTwoWeeklyPostponement;
                }

                // The four-weekly postponement binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngFourWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponement", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponement", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFourWeeklyPostponement;
                }

                // The monthly postponement binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngMonthlyPostponement"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponement", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponement", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngMonthlyPostponement;
                }

                // The annual tax month integer binds 0 when null. No range check is made, so the
                // stored number is whatever the row holds.
                if (vdrDefaultCompany.IsNull("lngAnnualTaxMonth"))
                {
                    rcmd.Parameters.Add("@lngAnnualTaxMonth", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAnnualTaxMonth", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngAnnualTaxMonth;
                }

                // lngHMRCPayment is an integer setting separate from the quarterly flag above, and
                // it binds 0 when null.
                if (vdrDefaultCompany.IsNull("lngHMRCPayment"))
                {
                    rcmd.Parameters.Add("@lngHMRCPayment", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngHMRCPayment", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngHMRCPayment;
                }

                // A null blnOnePageCalcAuditReport binds false.
                if (vdrDefaultCompany.IsNull("blnOnePageCalcAuditReport"))
                {
                    rcmd.Parameters.Add("@blnOnePageCalcAuditReport", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnOnePageCalcAuditReport", System.Data.SqlDbType.Bit).Value = vdrDefaultCompany.blnOnePageCalcAuditReport;
                }

                // The section reference binds 0 when null, like the other lngFK columns.
                if (vdrDefaultCompany.IsNull("lngFKSection"))
                {
                    rcmd.Parameters.Add("@lngFKSection", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKSection", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngFKSection;
                }

                // The effective date option integer defaults to 0 when null.
                if (vdrDefaultCompany.IsNull("lngEffectiveDateOption"))
                {
                    rcmd.Parameters.Add("@lngEffectiveDateOption", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEffectiveDateOption", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngEffectiveDateOption;
                }

                //Mailing Text
                if (vdrDefaultCompany.IsNull("strEmailSubject"))
                {
                    // Subject lines are sent as NText like the message bodies. A null subject
                    // becomes "", so a mail built from this saved setting has an empty subject
                    // rather than a missing one.
                    rcmd.Parameters.Add("@strEmailSubject", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSubject", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strEmailSubject;
                }

                if (vdrDefaultCompany.IsNull("strEmailMessage"))
                {
                    // The message body is handled the same way as the subject: NText, with "" when
                    // null.
                    rcmd.Parameters.Add("@strEmailMessage", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailMessage", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strEmailMessage;
                }

                if (vdrDefaultCompany.IsNull("strCompanyEmailSubject"))
                {
                    // The company subject and message, here and next, are separate columns from
                    // the employee subject and message above, and each falls back to "" on its
                    // own.
                    rcmd.Parameters.Add("@strCompanyEmailSubject", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyEmailSubject", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strCompanyEmailSubject;
                }

                if (vdrDefaultCompany.IsNull("strCompanyEmailMessage"))
                {
                    rcmd.Parameters.Add("@strCompanyEmailMessage", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyEmailMessage", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strCompanyEmailMessage;
                }

                // The auto-enrolment letter, insert, non-enrolment letter and postponement letter
                // texts all use NText with "" for null. A stored empty string therefore means
                // either "no text" or "never set".
                if (vdrDefaultCompany.IsNull("strAutoEnrolmentLetter"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentLetter", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentLetter", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strAutoEnrolmentLetter;
                }

                // The auto-enrolment insert text uses NText and binds "" when null.
                if (vdrDefaultCompany.IsNull("strAutoEnrolmentInsert"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentInsert", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentInsert", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strAutoEnrolmentInsert;
                }

                // The non-enrolment letter text uses NText and binds "" when null.
                if (vdrDefaultCompany.IsNull("strNonEnrolmentLetter"))
                {
                    rcmd.Parameters.Add("@strNonEnrolmentLetter", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNonEnrolmentLetter", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strNonEnrolmentLetter;
                }

                // The postponement letter text uses NText and binds "" when null.
                if (vdrDefaultCompany.IsNull("strPostponementLetter"))
                {
                    rcmd.Parameters.Add("@strPostponementLetter", System.Data.SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostponementLetter", System.Data.SqlDbType.NText).Value = vdrDefaultCompany.strPostponementLetter;
                }

                // This is the last parameter added. The column holds a plain integer, and a null
                // value is sent as 0, the same as every other integer column in this method.
                if (vdrDefaultCompany.IsNull("lngenmMonthlyPayslipDateSetting"))
                {
                    rcmd.Parameters.Add("@lngenmMonthlyPayslipDateSetting", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmMonthlyPayslipDateSetting", System.Data.SqlDbType.Int).Value = vdrDefaultCompany.lngenmMonthlyPayslipDateSetting;
                }
            }
            catch (SqlException ex)
            {
                // Setting the flag has no effect on what the caller sees, because the next
                // statement leaves the method before the return is reached.
                blnValue = false;
                // A database-side error raised while building parameters is passed straight on to
                // the caller. Parameters added before the failure stay on rcmd, so the command is
                // left partly filled.
                throw ex;
            }
            catch (Exception ex)
            {
                // Any other failure, such as ArgumentException from IsNull with an unknown column
                // name, takes this path and likewise leaves the parameters already added in place.
                blnValue = false;
                // The exception is rethrown, so the caller must catch it. There is no false return
                // to check for.
                throw ex;
            }

            // Reached only when every column was bound without an exception, so the value is
            // always true here.
            return blnValue;
        }
    }
}
