/*
 * Copies one company row from a typed dataset into the parameter collection of a SqlClient
 * command, ready for the caller to execute. SetParameter receives the command by reference. It
 * adds a primary-key parameter only when the operation is Update, then walks the row's columns in
 * a fixed order and appends one explicitly typed parameter per column. Every column except the key
 * is first tested with DataRow.IsNull. A null column becomes a type-specific fallback instead of
 * DBNull: 0, 0d, false, an empty string, an empty byte array, or the shared default date from
 * clsDefaultColumnValues. Nothing is executed here, and parameters are only appended, never
 * cleared, so each call adds a full set to whatever the command already holds.
 */
using System;
using System.Data;
using System.Data.SqlClient;
namespace DORVAVO
{
    /// <summary>
    /// Parameter file for the Company class.
    /// </summary>
    class clsDALCompanyParameter
    {
        /// <summary>
        /// This function adds the correct parameters to the commmand component dependng on the passed in sql operation parameter.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstCompany.tblCompanyRow vdrCompany, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Variables
            bool objSqlParameter = true;
            // Every parameter is added inside this one try block, so the first failure stops the
            // walk. Parameters added for earlier columns stay on rcmd, and later columns are never
            // added. The exception then leaves the method through one of the handlers at the end.
            try
            {
                // Only the Update member of clsEnum.enmSQLOperation adds the key parameter. For
                // any other operation value the command gets just the column parameters, so
                // whatever SQL runs with such a command cannot rely on @lngPK being supplied.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read straight from the typed property with no IsNull guard,
                    // unlike every column below. An Update therefore needs a row whose
                    // lngPKCompany already holds a value. Reading a null column through a
                    // typed-row property throws rather than returning a default.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompany.lngPKCompany;
                }
                // Each column follows the same two-branch pattern: DataRow.IsNull finds the column
                // by this string, and the typed property is read only when a value is present. The
                // string must match a column of the row's table; otherwise IsNull throws an
                // ArgumentException, which the handlers below pass on.
                if (vdrCompany.IsNull("lngFKBankAccount"))
                {
                    // A missing bank account link is sent as 0 rather than DBNull. The database
                    // therefore receives the same value for "not set" as for a link that is really
                    // 0. For example, a row with lngFKBankAccount null produces @lngFKBankAccount
                    // = 0.
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The explicit SqlDbType.Int fixes the wire type, so SqlClient does not infer
                    // it from the boxed value. A row holding 17 sends 17 unchanged.
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = vdrCompany.lngFKBankAccount;
                }
                // Lookup keys such as this one get the same 0 fallback as the other integer keys.
                // Once saved, an unset pay frequency and a lookup entry whose key is 0 are stored
                // alike.
                if (vdrCompany.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The typed property is only reached on this branch. That is the reason for
                    // the IsNull guard: reading a null column through the typed accessor would
                    // throw instead of yielding 0.
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrCompany.lngFKLUPayFrequency;
                }
                // The file format lookup key is handled like the other integer keys. Null becomes
                // 0 and a present value passes through as is. Nothing in this method checks that
                // the key exists in its lookup table.
                if (vdrCompany.IsNull("lngFKLUBACSFileFormat"))
                {
                    rcmd.Parameters.Add("@lngFKLUBACSFileFormat", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUBACSFileFormat", SqlDbType.Int).Value = vdrCompany.lngFKLUBACSFileFormat;
                }
                // Each parameter name is written twice, once in each branch. Renaming a column
                // means changing the IsNull string, both Add calls and the property. If the two
                // Add calls drift apart, the name sent would depend on whether the value happened
                // to be null.
                if (vdrCompany.IsNull("lngFKContact"))
                {
                    rcmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The contact key is boxed from the row's typed value. A negative or otherwise
                    // unexpected key is sent exactly as held, because no range check is made here.
                    rcmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = vdrCompany.lngFKContact;
                }
                // The payslip report key follows the same rule: a null becomes 0, so a company
                // with no report chosen stores 0 in this column after the save.
                if (vdrCompany.IsNull("lngFKPayslipReport"))
                {
                    rcmd.Parameters.Add("@lngFKPayslipReport", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayslipReport", SqlDbType.Int).Value = vdrCompany.lngFKPayslipReport;
                }
                // For string columns, a null goes down as "" rather than DBNull. After a save, the
                // column therefore holds an empty string, and a later load of the row sees a value
                // rather than a null for it.
                if (vdrCompany.IsNull("strGLCode"))
                {
                    // No size is passed to Add for NVarChar here or anywhere below, so SqlClient
                    // takes the parameter length from the string itself. Nothing in this method
                    // trims a value to the width of its target column.
                    rcmd.Parameters.Add("@strGLCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    // A present GL code string is sent as it stands, including any leading or
                    // trailing spaces the row holds. No trimming or case change happens on the
                    // way.
                    rcmd.Parameters.Add("@strGLCode", SqlDbType.NVarChar).Value = vdrCompany.strGLCode;
                }
                // The five GL length columns and the five GL position columns that follow are all
                // Int with a 0 fallback. Each is checked on its own, so a row with a length of 4
                // and a null position sends 4 and 0. No check here that lengths and positions
                // agree.
                if (vdrCompany.IsNull("lngGLCodeCompanyLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // A company length of 3 held in the row reaches @lngGLCodeCompanyLength as 3.
                    // A null would reach it as 0, which is indistinguishable from an explicit
                    // length of zero.
                    rcmd.Parameters.Add("@lngGLCodeCompanyLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeCompanyLength;
                }
                if (vdrCompany.IsNull("lngGLCodeDivisionLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeDivisionLength;
                }
                // The department length pairs with the department position further down, but the
                // two are read independently. Either can be null without affecting the other.
                if (vdrCompany.IsNull("lngGLCodeDepartmentLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeDepartmentLength;
                }
                // The location and event lengths follow the same rule. Four of five lengths set
                // and one null still produces all five parameters, with the null one as 0.
                if (vdrCompany.IsNull("lngGLCodeLocationLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeLocationLength;
                }
                if (vdrCompany.IsNull("lngGLCodeEventLength"))
                {
                    rcmd.Parameters.Add("@lngGLCodeEventLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeEventLength", SqlDbType.Int).Value = vdrCompany.lngGLCodeEventLength;
                }
                // The position columns start here. Like the lengths, a null position is written as
                // 0. Code that later treats 0 as "not used" and code that treats it as a real
                // position will read the same stored value.
                if (vdrCompany.IsNull("lngGLCodeCompanyPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeCompanyPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeCompanyPosition;
                }
                if (vdrCompany.IsNull("lngGLCodeDivisionPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDivisionPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeDivisionPosition;
                }
                // The department position is sent as held. If two positions in the row share a
                // value, both are written unchanged, since ordering is not enforced here.
                if (vdrCompany.IsNull("lngGLCodeDepartmentPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeDepartmentPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeDepartmentPosition;
                }
                if (vdrCompany.IsNull("lngGLCodeLocationPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeLocationPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeLocationPosition;
                }
                // The event position is the last of the ten GL integers. After it, the walk
                // returns to string columns.
                if (vdrCompany.IsNull("lngGLCodeEventPosition"))
                {
                    rcmd.Parameters.Add("@lngGLCodeEventPosition", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGLCodeEventPosition", SqlDbType.Int).Value = vdrCompany.lngGLCodeEventPosition;
                }
                // Reference strings such as this one get "" on null. A reference that was never
                // entered and one cleared to empty both end up as the same empty string.
                if (vdrCompany.IsNull("strVPCompanyRef"))
                {
                    rcmd.Parameters.Add("@strVPCompanyRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVPCompanyRef", SqlDbType.NVarChar).Value = vdrCompany.strVPCompanyRef;
                }
                // The company name is sent as "" when null. A NOT NULL constraint on the target
                // column would therefore be satisfied even for a row with no name entered.
                if (vdrCompany.IsNull("strCompanyName"))
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = vdrCompany.strCompanyName;
                }
                if (vdrCompany.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrCompany.strAddress1;
                }
                if (vdrCompany.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrCompany.strAddress2;
                }
                if (vdrCompany.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrCompany.strAddress3;
                }
                if (vdrCompany.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrCompany.strAddress4;
                }
                // The postcode is sent exactly as held, with no formatting or case change.
                if (vdrCompany.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrCompany.strPostcode;
                }
                // A null country becomes "". No default country is supplied in this method.
                if (vdrCompany.IsNull("strCountry"))
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = vdrCompany.strCountry;
                }
                // The phone number is treated purely as text, so any spaces or punctuation in the
                // row are preserved.
                if (vdrCompany.IsNull("strPhoneNumber"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = vdrCompany.strPhoneNumber;
                }
                // The tax reference travels as NVarChar like the other Unicode text columns. Its
                // content is not validated here.
                if (vdrCompany.IsNull("strTaxRef"))
                {
                    rcmd.Parameters.Add("@strTaxRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxRef", SqlDbType.NVarChar).Value = vdrCompany.strTaxRef;
                }
                // The three auto-pay strings that follow are independent of each other. Any mix of
                // null and set values produces three parameters, with "" for each null.
                if (vdrCompany.IsNull("strAutoPayRef"))
                {
                    rcmd.Parameters.Add("@strAutoPayRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoPayRef", SqlDbType.NVarChar).Value = vdrCompany.strAutoPayRef;
                }
                if (vdrCompany.IsNull("strAutoPayAcNo"))
                {
                    rcmd.Parameters.Add("@strAutoPayAcNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoPayAcNo", SqlDbType.NVarChar).Value = vdrCompany.strAutoPayAcNo;
                }
                if (vdrCompany.IsNull("strAutoPayCustomerNumber"))
                {
                    rcmd.Parameters.Add("@strAutoPayCustomerNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoPayCustomerNumber", SqlDbType.NVarChar).Value = vdrCompany.strAutoPayCustomerNumber;
                }
                // Boolean columns start here. A null flag is sent as false, so after a save the
                // database holds false for a flag that was never set on the row, and the
                // three-state null is lost.
                if (vdrCompany.IsNull("blnDepartment"))
                {
                    rcmd.Parameters.Add("@blnDepartment", SqlDbType.Bit).Value = false;
                }
                else
                {
                    // The typed bool is boxed and sent as SqlDbType.Bit, so true and false arrive
                    // as 1 and 0.
                    rcmd.Parameters.Add("@blnDepartment", SqlDbType.Bit).Value = vdrCompany.blnDepartment;
                }
                if (vdrCompany.IsNull("blnDivision"))
                {
                    rcmd.Parameters.Add("@blnDivision", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDivision", SqlDbType.Bit).Value = vdrCompany.blnDivision;
                }
                // The location flag follows the same pattern as the department and division flags
                // above. Each is read separately, so all combinations of the three pass through
                // unchanged.
                if (vdrCompany.IsNull("blnLocation"))
                {
                    rcmd.Parameters.Add("@blnLocation", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLocation", SqlDbType.Bit).Value = vdrCompany.blnLocation;
                }
                // The three view-by values are integers with a 0 fallback. A row with
                // lngViewByDepartment 2 sends 2, while a null sends 0, the same as a stored zero.
                if (vdrCompany.IsNull("lngViewByDepartment"))
                {
                    rcmd.Parameters.Add("@lngViewByDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngViewByDepartment", SqlDbType.Int).Value = vdrCompany.lngViewByDepartment;
                }
                if (vdrCompany.IsNull("lngViewByDivision"))
                {
                    rcmd.Parameters.Add("@lngViewByDivision", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngViewByDivision", SqlDbType.Int).Value = vdrCompany.lngViewByDivision;
                }
                if (vdrCompany.IsNull("lngViewByLocation"))
                {
                    rcmd.Parameters.Add("@lngViewByLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngViewByLocation", SqlDbType.Int).Value = vdrCompany.lngViewByLocation;
                }
                // The NIC method is an integer code with a 0 fallback. Any code the row holds is
                // written without checking it against a known set.
                if (vdrCompany.IsNull("lngNICMethod"))
                {
                    rcmd.Parameters.Add("@lngNICMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNICMethod", SqlDbType.Int).Value = vdrCompany.lngNICMethod;
                }
                // The calculation type, like the NIC method, is stored as a bare integer. A null
                // becomes 0, which then reads back as a real value rather than as "unset".
                if (vdrCompany.IsNull("lngCalculationType"))
                {
                    rcmd.Parameters.Add("@lngCalculationType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCalculationType", SqlDbType.Int).Value = vdrCompany.lngCalculationType;
                }
                // Each payslip and display flag from here on is converted in the same way. Null
                // becomes false and a set value passes through. One flag's value never affects
                // another's.
                if (vdrCompany.IsNull("blnSERelief"))
                {
                    rcmd.Parameters.Add("@blnSERelief", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSERelief", SqlDbType.Bit).Value = vdrCompany.blnSERelief;
                }
                if (vdrCompany.IsNull("blnForenamesOnPayslip"))
                {
                    rcmd.Parameters.Add("@blnForenamesOnPayslip", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnForenamesOnPayslip", SqlDbType.Bit).Value = vdrCompany.blnForenamesOnPayslip;
                }
                if (vdrCompany.IsNull("blnDisplayForenames"))
                {
                    rcmd.Parameters.Add("@blnDisplayForenames", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDisplayForenames", SqlDbType.Bit).Value = vdrCompany.blnDisplayForenames;
                }
                if (vdrCompany.IsNull("blnShowPayMethod"))
                {
                    rcmd.Parameters.Add("@blnShowPayMethod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowPayMethod", SqlDbType.Bit).Value = vdrCompany.blnShowPayMethod;
                }
                // Printing of zero net pay is just another Bit parameter. A row that never had it
                // set is saved with false.
                if (vdrCompany.IsNull("blnPrintZeroNetPay"))
                {
                    rcmd.Parameters.Add("@blnPrintZeroNetPay", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintZeroNetPay", SqlDbType.Bit).Value = vdrCompany.blnPrintZeroNetPay;
                }
                // The permit string is sent as "" when null, like every other NVarChar column in
                // this method.
                if (vdrCompany.IsNull("strEOYPermit"))
                {
                    rcmd.Parameters.Add("@strEOYPermit", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYPermit", SqlDbType.NVarChar).Value = vdrCompany.strEOYPermit;
                }

                // Float columns start here. The 0d literal makes the fallback a boxed double,
                // which matches SqlDbType.Float. For example, a null dblRounding sends 0.0, and
                // 0.01 is sent as the double nearest 0.01, with the usual binary rounding.
                if (vdrCompany.IsNull("dblRounding"))
                {
                    rcmd.Parameters.Add("@dblRounding", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    // A present rounding value goes through untouched. Any scaling or precision
                    // choice has to happen before the row reaches this method.
                    rcmd.Parameters.Add("@dblRounding", SqlDbType.Float).Value = vdrCompany.dblRounding;
                }
                // The staff number length is an Int with a 0 fallback, so a length never entered
                // is saved as zero.
                if (vdrCompany.IsNull("lngStaffNoLength"))
                {
                    rcmd.Parameters.Add("@lngStaffNoLength", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngStaffNoLength", SqlDbType.Int).Value = vdrCompany.lngStaffNoLength;
                }
                // The period, closed and locked flags are separate Bit parameters. A row marked
                // locked but with a null closed flag sends true and false.
                if (vdrCompany.IsNull("blnPayPeriodsAccepted"))
                {
                    rcmd.Parameters.Add("@blnPayPeriodsAccepted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayPeriodsAccepted", SqlDbType.Bit).Value = vdrCompany.blnPayPeriodsAccepted;
                }
                if (vdrCompany.IsNull("blnClosed"))
                {
                    rcmd.Parameters.Add("@blnClosed", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnClosed", SqlDbType.Bit).Value = vdrCompany.blnClosed;
                }
                // The locked flag is independent of the locked date and the locked-by name further
                // down. Each of the three is null-checked on its own, so a locked row with no date
                // still sends the default date.
                if (vdrCompany.IsNull("blnLocked"))
                {
                    rcmd.Parameters.Add("@blnLocked", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLocked", SqlDbType.Bit).Value = vdrCompany.blnLocked;
                }
                // This flag and the sort and display flags after it all follow the Bit rule. Two
                // sort flags can both be true, because no exclusivity is enforced here.
                if (vdrCompany.IsNull("blnTaxCodesUplifted"))
                {
                    rcmd.Parameters.Add("@blnTaxCodesUplifted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTaxCodesUplifted", SqlDbType.Bit).Value = vdrCompany.blnTaxCodesUplifted;
                }
                if (vdrCompany.IsNull("blnPrintSecurityPayslipBoxes"))
                {
                    rcmd.Parameters.Add("@blnPrintSecurityPayslipBoxes", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintSecurityPayslipBoxes", SqlDbType.Bit).Value = vdrCompany.blnPrintSecurityPayslipBoxes;
                }
                // Sorting by staff number and sorting by staff name are both sent as given. A row
                // with both set to true writes both as true.
                if (vdrCompany.IsNull("blnSortByStaffNumber"))
                {
                    rcmd.Parameters.Add("@blnSortByStaffNumber", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSortByStaffNumber", SqlDbType.Bit).Value = vdrCompany.blnSortByStaffNumber;
                }
                if (vdrCompany.IsNull("blnSortByStaffName"))
                {
                    rcmd.Parameters.Add("@blnSortByStaffName", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSortByStaffName", SqlDbType.Bit).Value = vdrCompany.blnSortByStaffName;
                }
                if (vdrCompany.IsNull("blnSortByCurrentTaxPeriod"))
                {
                    rcmd.Parameters.Add("@blnSortByCurrentTaxPeriod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSortByCurrentTaxPeriod", SqlDbType.Bit).Value = vdrCompany.blnSortByCurrentTaxPeriod;
                }
                if (vdrCompany.IsNull("blnIncludeLeavers"))
                {
                    rcmd.Parameters.Add("@blnIncludeLeavers", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIncludeLeavers", SqlDbType.Bit).Value = vdrCompany.blnIncludeLeavers;
                }
                if (vdrCompany.IsNull("blnAlwaysExpandDisplayTree"))
                {
                    rcmd.Parameters.Add("@blnAlwaysExpandDisplayTree", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAlwaysExpandDisplayTree", SqlDbType.Bit).Value = vdrCompany.blnAlwaysExpandDisplayTree;
                }
                // This integer is written like the others: null becomes 0 and any held value is
                // unchanged.
                if (vdrCompany.IsNull("lngMigrationToNextTaxYear"))
                {
                    rcmd.Parameters.Add("@lngMigrationToNextTaxYear", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMigrationToNextTaxYear", SqlDbType.Int).Value = vdrCompany.lngMigrationToNextTaxYear;
                }
                // The single-payslip and header flags are plain Bit values with a false fallback.
                if (vdrCompany.IsNull("blnSinglePayslipPerPage"))
                {
                    rcmd.Parameters.Add("@blnSinglePayslipPerPage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSinglePayslipPerPage", SqlDbType.Bit).Value = vdrCompany.blnSinglePayslipPerPage;
                }
                if (vdrCompany.IsNull("blnShowBACSHeader"))
                {
                    rcmd.Parameters.Add("@blnShowBACSHeader", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowBACSHeader", SqlDbType.Bit).Value = vdrCompany.blnShowBACSHeader;
                }
                // The scheme type integer and the ECON scheme type further down are two separate
                // columns with separate fallbacks.
                if (vdrCompany.IsNull("lngSchemeType"))
                {
                    rcmd.Parameters.Add("@lngSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSchemeType", SqlDbType.Int).Value = vdrCompany.lngSchemeType;
                }
                // The ECON string and its suffix are sent as two independent NVarChar values. They
                // are not joined here, so a suffix with an empty ECON is written as is.
                if (vdrCompany.IsNull("strECON"))
                {
                    rcmd.Parameters.Add("@strECON", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strECON", SqlDbType.NVarChar).Value = vdrCompany.strECON;
                }
                if (vdrCompany.IsNull("strECONSuffix"))
                {
                    rcmd.Parameters.Add("@strECONSuffix", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strECONSuffix", SqlDbType.NVarChar).Value = vdrCompany.strECONSuffix;
                }
                // The second scheme type integer falls back to 0 just as lngSchemeType does.
                if (vdrCompany.IsNull("lngECONSchemeType"))
                {
                    rcmd.Parameters.Add("@lngECONSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngECONSchemeType", SqlDbType.Int).Value = vdrCompany.lngECONSchemeType;
                }
                // Date columns start here. A null date is replaced by the shared
                // clsDefaultColumnValues.dtm_DEFAULT_VALUE, so every missing date in this method
                // is written as the same value. After the save, a missing date cannot be told
                // apart from that default.
                if (vdrCompany.IsNull("dtmLockedDate"))
                {
                    // SqlDbType.DateTime only accepts values inside the SQL datetime range. The
                    // shared default and any date held by the row must both fall inside that
                    // range, or the command fails when it is executed.
                    rcmd.Parameters.Add("@dtmLockedDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    // A present locked date is sent as held, including its time part.
                    rcmd.Parameters.Add("@dtmLockedDate", SqlDbType.DateTime).Value = vdrCompany.dtmLockedDate;
                }
                // The locked-by name is an NVarChar with a "" fallback. It is not kept in step
                // with blnLocked or dtmLockedDate by this code.
                if (vdrCompany.IsNull("strLockedBy"))
                {
                    rcmd.Parameters.Add("@strLockedBy", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLockedBy", SqlDbType.NVarChar).Value = vdrCompany.strLockedBy;
                }
                // The creation date is copied from the row, not stamped here. Whatever the row
                // holds is what gets written, and a null row value is replaced by the shared
                // default date.
                if (vdrCompany.IsNull("dtmCreationDate"))
                {
                    rcmd.Parameters.Add("@dtmCreationDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreationDate", SqlDbType.DateTime).Value = vdrCompany.dtmCreationDate;
                }
                // The modification date is likewise taken from the row. To record the time of this
                // save, the caller has to set dtmModificationDate before calling.
                if (vdrCompany.IsNull("dtmModificationDate"))
                {
                    rcmd.Parameters.Add("@dtmModificationDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModificationDate", SqlDbType.DateTime).Value = vdrCompany.dtmModificationDate;
                }
                // The default path is a Unicode string and is sent with no check that the path
                // exists.
                if (vdrCompany.IsNull("strBACSDefaultPath"))
                {
                    rcmd.Parameters.Add("@strBACSDefaultPath", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBACSDefaultPath", SqlDbType.NVarChar).Value = vdrCompany.strBACSDefaultPath;
                }
                // The holiday, pension, salutation, title and label flags that follow are separate
                // Bit values. Null gives false, so a payslip option never configured is saved as
                // switched off.
                if (vdrCompany.IsNull("blnShowHolidayPay"))
                {
                    rcmd.Parameters.Add("@blnShowHolidayPay", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowHolidayPay", SqlDbType.Bit).Value = vdrCompany.blnShowHolidayPay;
                }
                if (vdrCompany.IsNull("blnShowEmployersPension"))
                {
                    rcmd.Parameters.Add("@blnShowEmployersPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowEmployersPension", SqlDbType.Bit).Value = vdrCompany.blnShowEmployersPension;
                }
                if (vdrCompany.IsNull("blnPrintSalutation"))
                {
                    rcmd.Parameters.Add("@blnPrintSalutation", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintSalutation", SqlDbType.Bit).Value = vdrCompany.blnPrintSalutation;
                }
                if (vdrCompany.IsNull("blnSuppressTitles"))
                {
                    rcmd.Parameters.Add("@blnSuppressTitles", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressTitles", SqlDbType.Bit).Value = vdrCompany.blnSuppressTitles;
                }
                if (vdrCompany.IsNull("blnShowAddressOnPayrollLabels"))
                {
                    rcmd.Parameters.Add("@blnShowAddressOnPayrollLabels", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowAddressOnPayrollLabels", SqlDbType.Bit).Value = vdrCompany.blnShowAddressOnPayrollLabels;
                }
                // This flag is spelled blnPayifNoHours in both the column name and the parameter
                // name. The spelling has to stay identical in both places for the lookup and the
                // SQL binding to line up.
                if (vdrCompany.IsNull("blnPayifNoHours"))
                {
                    rcmd.Parameters.Add("@blnPayifNoHours", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayifNoHours", SqlDbType.Bit).Value = vdrCompany.blnPayifNoHours;
                }
                // The holiday percentage is a Float with a 0d fallback. A row holding 12.07 sends
                // 12.07 as a double, and a null sends 0.0.
                if (vdrCompany.IsNull("dblHolidayGPPer"))
                {
                    rcmd.Parameters.Add("@dblHolidayGPPer", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolidayGPPer", SqlDbType.Float).Value = vdrCompany.dblHolidayGPPer;
                }
                // The gross pay limit is a Float too. A null limit is saved as 0.0, which is
                // stored exactly like an explicit limit of zero.
                if (vdrCompany.IsNull("dblGrossPayLimit"))
                {
                    rcmd.Parameters.Add("@dblGrossPayLimit", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblGrossPayLimit", SqlDbType.Float).Value = vdrCompany.dblGrossPayLimit;
                }
                // The display order integer falls back to 0, so unset orders all share the same
                // value.
                if (vdrCompany.IsNull("lngTreeViewDisplayOrder"))
                {
                    rcmd.Parameters.Add("@lngTreeViewDisplayOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTreeViewDisplayOrder", SqlDbType.Int).Value = vdrCompany.lngTreeViewDisplayOrder;
                }
                if (vdrCompany.IsNull("blnShowHolidayCredits"))
                {
                    rcmd.Parameters.Add("@blnShowHolidayCredits", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowHolidayCredits", SqlDbType.Bit).Value = vdrCompany.blnShowHolidayCredits;
                }
                // The remitter and beneficiary narratives are separate NVarChar values with ""
                // fallbacks. Neither length is limited here.
                if (vdrCompany.IsNull("strRemittersNarrative"))
                {
                    rcmd.Parameters.Add("@strRemittersNarrative", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strRemittersNarrative", SqlDbType.NVarChar).Value = vdrCompany.strRemittersNarrative;
                }
                if (vdrCompany.IsNull("strBeneficiaryNarrative"))
                {
                    rcmd.Parameters.Add("@strBeneficiaryNarrative", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBeneficiaryNarrative", SqlDbType.NVarChar).Value = vdrCompany.strBeneficiaryNarrative;
                }
                // The section page-throw flag and the flags after it follow the Bit rule.
                if (vdrCompany.IsNull("blnPageThrowSections"))
                {
                    rcmd.Parameters.Add("@blnPageThrowSections", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPageThrowSections", SqlDbType.Bit).Value = vdrCompany.blnPageThrowSections;
                }
                // The column name here is spelled blnSupressSupercededP11. The IsNull string and
                // the parameter name use that same spelling, and both must stay in step with the
                // dataset column.
                if (vdrCompany.IsNull("blnSupressSupercededP11"))
                {
                    rcmd.Parameters.Add("@blnSupressSupercededP11", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSupressSupercededP11", SqlDbType.Bit).Value = vdrCompany.blnSupressSupercededP11;
                }
                if (vdrCompany.IsNull("blnParallelRun"))
                {
                    rcmd.Parameters.Add("@blnParallelRun", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnParallelRun", SqlDbType.Bit).Value = vdrCompany.blnParallelRun;
                }
                if (vdrCompany.IsNull("blnBacsReportIncOpenedEmp"))
                {
                    rcmd.Parameters.Add("@blnBacsReportIncOpenedEmp", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBacsReportIncOpenedEmp", SqlDbType.Bit).Value = vdrCompany.blnBacsReportIncOpenedEmp;
                }
                // The go-live date uses the shared default when null, the same as every other date
                // column here.
                if (vdrCompany.IsNull("dtmGoLiveDate"))
                {
                    rcmd.Parameters.Add("@dtmGoLiveDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmGoLiveDate", SqlDbType.DateTime).Value = vdrCompany.dtmGoLiveDate;
                }
                // The tax district key is an integer key with a 0 fallback, like the foreign keys
                // near the top.
                if (vdrCompany.IsNull("lngFKTaxDistrict"))
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", SqlDbType.Int).Value = vdrCompany.lngFKTaxDistrict;
                }
                // This company GL code string is a separate column from strGLCode above. Each is
                // null-checked and sent on its own.
                if (vdrCompany.IsNull("strCompanyGLCode"))
                {
                    rcmd.Parameters.Add("@strCompanyGLCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyGLCode", SqlDbType.NVarChar).Value = vdrCompany.strCompanyGLCode;
                }
                // The next group of flags, up to the sender strings, are independent Bit values
                // with false on null.
                if (vdrCompany.IsNull("blnDisableHolCreditWarning"))
                {
                    rcmd.Parameters.Add("@blnDisableHolCreditWarning", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDisableHolCreditWarning", SqlDbType.Bit).Value = vdrCompany.blnDisableHolCreditWarning;
                }
                if (vdrCompany.IsNull("blnCalcAuditNINetRebate"))
                {
                    rcmd.Parameters.Add("@blnCalcAuditNINetRebate", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCalcAuditNINetRebate", SqlDbType.Bit).Value = vdrCompany.blnCalcAuditNINetRebate;
                }
                if (vdrCompany.IsNull("blnSuppressTitleShading"))
                {
                    rcmd.Parameters.Add("@blnSuppressTitleShading", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressTitleShading", SqlDbType.Bit).Value = vdrCompany.blnSuppressTitleShading;
                }
                if (vdrCompany.IsNull("blnHolCreditsIncStatPayments"))
                {
                    rcmd.Parameters.Add("@blnHolCreditsIncStatPayments", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolCreditsIncStatPayments", SqlDbType.Bit).Value = vdrCompany.blnHolCreditsIncStatPayments;
                }
                // The sender string is sent as "" when null, with no length or format check.
                if (vdrCompany.IsNull("strSenderId"))
                {
                    rcmd.Parameters.Add("@strSenderId", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSenderId", SqlDbType.NVarChar).Value = vdrCompany.strSenderId;
                }
                if (vdrCompany.IsNull("strAuthenicationValue"))
                {
                    rcmd.Parameters.Add("@strAuthenicationValue", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAuthenicationValue", SqlDbType.NVarChar).Value = vdrCompany.strAuthenicationValue;
                }
                // The unique ID string is stored as given. An empty string is written for a null,
                // not a generated value.
                if (vdrCompany.IsNull("strP14UniqueID"))
                {
                    rcmd.Parameters.Add("@strP14UniqueID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strP14UniqueID", SqlDbType.NVarChar).Value = vdrCompany.strP14UniqueID;
                }
                // The acceptance flag is a Bit like the others and is not linked to the status
                // strings further down.
                if (vdrCompany.IsNull("blnEOYAccepted"))
                {
                    rcmd.Parameters.Add("@blnEOYAccepted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEOYAccepted", SqlDbType.Bit).Value = vdrCompany.blnEOYAccepted;
                }
                // The client number is a string column, so leading zeros held in the row are
                // preserved.
                if (vdrCompany.IsNull("strClientNumber"))
                {
                    rcmd.Parameters.Add("@strClientNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strClientNumber", SqlDbType.NVarChar).Value = vdrCompany.strClientNumber;
                }
                // The company index and the average hours period are plain integers with 0 on
                // null.
                if (vdrCompany.IsNull("lngCompanyIndex"))
                {
                    rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = vdrCompany.lngCompanyIndex;
                }
                if (vdrCompany.IsNull("lngAverageHoursPeriod"))
                {
                    rcmd.Parameters.Add("@lngAverageHoursPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAverageHoursPeriod", SqlDbType.Int).Value = vdrCompany.lngAverageHoursPeriod;
                }
                // The font size is an integer. A null gives 0, and no minimum is applied here.
                if (vdrCompany.IsNull("lngFontSize"))
                {
                    rcmd.Parameters.Add("@lngFontSize", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFontSize", SqlDbType.Int).Value = vdrCompany.lngFontSize;
                }
                // The cost and advice flags are sent as Bit with false on null.
                if (vdrCompany.IsNull("blnShowEeCostIRRem"))
                {
                    rcmd.Parameters.Add("@blnShowEeCostIRRem", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowEeCostIRRem", SqlDbType.Bit).Value = vdrCompany.blnShowEeCostIRRem;
                }
                if (vdrCompany.IsNull("blnEmployeePayAdvice"))
                {
                    rcmd.Parameters.Add("@blnEmployeePayAdvice", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeePayAdvice", SqlDbType.Bit).Value = vdrCompany.blnEmployeePayAdvice;
                }
                // The section key is another integer key that falls back to 0.
                if (vdrCompany.IsNull("lngFKSection"))
                {
                    rcmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vdrCompany.lngFKSection;
                }
                // VarChar parameters start here and appear mixed with NVarChar ones. A VarChar
                // value is sent as non-Unicode text, so characters outside the server's code page
                // may not survive. Each column's type has to match what its own Add call states.
                if (vdrCompany.IsNull("strEmailAddress"))
                {
                    rcmd.Parameters.Add("@strEmailAddress", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailAddress", SqlDbType.VarChar).Value = vdrCompany.strEmailAddress;
                }
                // The account office reference and office name are NVarChar, unlike the email
                // address just above, which is VarChar.
                if (vdrCompany.IsNull("strAccountOfficeRef"))
                {
                    rcmd.Parameters.Add("@strAccountOfficeRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountOfficeRef", SqlDbType.NVarChar).Value = vdrCompany.strAccountOfficeRef;
                }
                if (vdrCompany.IsNull("strAccountOffice"))
                {
                    rcmd.Parameters.Add("@strAccountOffice", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountOffice", SqlDbType.NVarChar).Value = vdrCompany.strAccountOffice;
                }
                if (vdrCompany.IsNull("strEmailPassword"))
                {
                    rcmd.Parameters.Add("@strEmailPassword", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailPassword", SqlDbType.VarChar).Value = vdrCompany.strEmailPassword;
                }
                // The cessation date falls back to the shared default date. A company with no
                // cessation date is written with that same default.
                if (vdrCompany.IsNull("dtmCessationDate"))
                {
                    rcmd.Parameters.Add("@dtmCessationDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCessationDate", SqlDbType.DateTime).Value = vdrCompany.dtmCessationDate;
                }
                // The registration and advice flags are Bit values with false on null.
                if (vdrCompany.IsNull("blnFBI2Registered"))
                {
                    rcmd.Parameters.Add("@blnFBI2Registered", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFBI2Registered", SqlDbType.Bit).Value = vdrCompany.blnFBI2Registered;
                }
                if (vdrCompany.IsNull("blnCHAPSAdviceIndicator"))
                {
                    rcmd.Parameters.Add("@blnCHAPSAdviceIndicator", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCHAPSAdviceIndicator", SqlDbType.Bit).Value = vdrCompany.blnCHAPSAdviceIndicator;
                }
                // The payment narrative is NVarChar with a "" fallback.
                if (vdrCompany.IsNull("strCHAPSPaymentNarrative"))
                {
                    rcmd.Parameters.Add("@strCHAPSPaymentNarrative", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCHAPSPaymentNarrative", SqlDbType.NVarChar).Value = vdrCompany.strCHAPSPaymentNarrative;
                }
                // Nine end-of-year strings follow: correlation IDs, statuses and errors for the
                // whole submission and its two parts. Each one null-checks separately. A row whose
                // error was cleared to null writes "" for it, not NULL.
                if (vdrCompany.IsNull("strEOYCorreleationID"))
                {
                    rcmd.Parameters.Add("@strEOYCorreleationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYCorreleationID", SqlDbType.NVarChar).Value = vdrCompany.strEOYCorreleationID;
                }
                // The overall status and the part statuses below are independent strings. This
                // method does not keep them consistent with each other.
                if (vdrCompany.IsNull("strEOYStatus"))
                {
                    rcmd.Parameters.Add("@strEOYStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYStatus", SqlDbType.NVarChar).Value = vdrCompany.strEOYStatus;
                }
                if (vdrCompany.IsNull("strEOYP35PartCorreleationID"))
                {
                    rcmd.Parameters.Add("@strEOYP35PartCorreleationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP35PartCorreleationID", SqlDbType.NVarChar).Value = vdrCompany.strEOYP35PartCorreleationID;
                }
                if (vdrCompany.IsNull("strEOYP35PartStatus"))
                {
                    rcmd.Parameters.Add("@strEOYP35PartStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP35PartStatus", SqlDbType.NVarChar).Value = vdrCompany.strEOYP35PartStatus;
                }
                if (vdrCompany.IsNull("strEOYP14PartCorreleationID"))
                {
                    rcmd.Parameters.Add("@strEOYP14PartCorreleationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP14PartCorreleationID", SqlDbType.NVarChar).Value = vdrCompany.strEOYP14PartCorreleationID;
                }
                if (vdrCompany.IsNull("strEOYP14PartStatus"))
                {
                    rcmd.Parameters.Add("@strEOYP14PartStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP14PartStatus", SqlDbType.NVarChar).Value = vdrCompany.strEOYP14PartStatus;
                }
                // The three error strings are sent as "" when null, so after a save an empty error
                // and a never-set error look the same.
                if (vdrCompany.IsNull("strEOYError"))
                {
                    rcmd.Parameters.Add("@strEOYError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYError", SqlDbType.NVarChar).Value = vdrCompany.strEOYError;
                }
                if (vdrCompany.IsNull("strEOYP35PartError"))
                {
                    rcmd.Parameters.Add("@strEOYP35PartError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP35PartError", SqlDbType.NVarChar).Value = vdrCompany.strEOYP35PartError;
                }
                if (vdrCompany.IsNull("strEOYP14PartError"))
                {
                    rcmd.Parameters.Add("@strEOYP14PartError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP14PartError", SqlDbType.NVarChar).Value = vdrCompany.strEOYP14PartError;
                }
                // This flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnYTDIRRem"))
                {
                    rcmd.Parameters.Add("@blnYTDIRRem", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnYTDIRRem", SqlDbType.Bit).Value = vdrCompany.blnYTDIRRem;
                }
                // The five user-defined labels are independent NVarChar values. Any subset can be
                // null, and each null becomes "".
                if (vdrCompany.IsNull("strUserDefinedLabel1"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel1", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel1;
                }
                if (vdrCompany.IsNull("strUserDefinedLabel2"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel2", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel2;
                }
                if (vdrCompany.IsNull("strUserDefinedLabel3"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel3", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel3;
                }
                if (vdrCompany.IsNull("strUserDefinedLabel4"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel4", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel4;
                }
                if (vdrCompany.IsNull("strUserDefinedLabel5"))
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel5", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserDefinedLabel5", SqlDbType.NVarChar).Value = vdrCompany.strUserDefinedLabel5;
                }
                // The extension key is an integer key with 0 on null.
                if (vdrCompany.IsNull("lngFKCompanyExtension"))
                {
                    rcmd.Parameters.Add("@lngFKCompanyExtension", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompanyExtension", SqlDbType.Int).Value = vdrCompany.lngFKCompanyExtension;
                }
                // This flag is sent as a Bit with false on null.
                if (vdrCompany.IsNull("blnWindowedOHPZ1"))
                {
                    rcmd.Parameters.Add("@blnWindowedOHPZ1", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWindowedOHPZ1", SqlDbType.Bit).Value = vdrCompany.blnWindowedOHPZ1;
                }
                // The logo location is sent as VarChar, so it goes as non-Unicode text.
                if (vdrCompany.IsNull("strLogoLocation"))
                {
                    rcmd.Parameters.Add("@strLogoLocation", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLogoLocation", SqlDbType.VarChar).Value = vdrCompany.strLogoLocation;
                }
                // The image column is the only binary parameter. A null logo is sent as an empty
                // byte array rather than DBNull, so a company with no logo stores a zero-length
                // value. A new array is created for each call.
                if (vdrCompany.IsNull("imgLogo"))
                {
                    rcmd.Parameters.Add("@imgLogo", SqlDbType.Image).Value = new byte[0];
                }
                else
                {
                    // A present logo is passed as the row's byte array, using SqlDbType.Image.
                    rcmd.Parameters.Add("@imgLogo", SqlDbType.Image).Value = vdrCompany.imgLogo;
                }
                // The registration, VAT and account numbers are VarChar strings, each with a ""
                // fallback.
                if (vdrCompany.IsNull("strCoRegNo"))
                {
                    rcmd.Parameters.Add("@strCoRegNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCoRegNo", SqlDbType.VarChar).Value = vdrCompany.strCoRegNo;
                }
                if (vdrCompany.IsNull("strVATNo"))
                {
                    rcmd.Parameters.Add("@strVATNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVATNo", SqlDbType.VarChar).Value = vdrCompany.strVATNo;
                }
                if (vdrCompany.IsNull("strAccountNo"))
                {
                    rcmd.Parameters.Add("@strAccountNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountNo", SqlDbType.VarChar).Value = vdrCompany.strAccountNo;
                }
                // The stationery and non-disclosure flags are Bit values with false on null.
                if (vdrCompany.IsNull("blnPrePrintedStationary"))
                {
                    rcmd.Parameters.Add("@blnPrePrintedStationary", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrePrintedStationary", SqlDbType.Bit).Value = vdrCompany.blnPrePrintedStationary;
                }
                if (vdrCompany.IsNull("blnNonDisclosure"))
                {
                    rcmd.Parameters.Add("@blnNonDisclosure", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNonDisclosure", SqlDbType.Bit).Value = vdrCompany.blnNonDisclosure;
                }
                // The next invoice number is sent exactly as held. This method does not increment
                // it, so any numbering has to happen before the row is passed in.
                if (vdrCompany.IsNull("lngNextInvoiceNo"))
                {
                    rcmd.Parameters.Add("@lngNextInvoiceNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNextInvoiceNo", SqlDbType.Int).Value = vdrCompany.lngNextInvoiceNo;
                }
                // The payment terms, schedule and template strings are VarChar with "" fallbacks.
                if (vdrCompany.IsNull("strPaymentTerms"))
                {
                    rcmd.Parameters.Add("@strPaymentTerms", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPaymentTerms", SqlDbType.VarChar).Value = vdrCompany.strPaymentTerms;
                }
                if (vdrCompany.IsNull("strInvoiceSchedule"))
                {
                    rcmd.Parameters.Add("@strInvoiceSchedule", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceSchedule", SqlDbType.VarChar).Value = vdrCompany.strInvoiceSchedule;
                }
                if (vdrCompany.IsNull("strInvoiceTemplate"))
                {
                    rcmd.Parameters.Add("@strInvoiceTemplate", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceTemplate", SqlDbType.VarChar).Value = vdrCompany.strInvoiceTemplate;
                }
                // The invoice line count is an integer; a null count is written as 0.
                if (vdrCompany.IsNull("lngInvoiceLines"))
                {
                    rcmd.Parameters.Add("@lngInvoiceLines", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngInvoiceLines", SqlDbType.Int).Value = vdrCompany.lngInvoiceLines;
                }
                // The invoice cell strings run from here to the customer address further down. All
                // are VarChar with a "" fallback, and each one null-checks on its own, so a
                // template with only some cells filled writes "" for the rest.
                if (vdrCompany.IsNull("strInvCellEmployeeNo"))
                {
                    rcmd.Parameters.Add("@strInvCellEmployeeNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellEmployeeNo", SqlDbType.VarChar).Value = vdrCompany.strInvCellEmployeeNo;
                }
                if (vdrCompany.IsNull("strInvCellEmployeeName"))
                {
                    rcmd.Parameters.Add("@strInvCellEmployeeName", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellEmployeeName", SqlDbType.VarChar).Value = vdrCompany.strInvCellEmployeeName;
                }
                if (vdrCompany.IsNull("strInvCellPosition"))
                {
                    rcmd.Parameters.Add("@strInvCellPosition", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellPosition", SqlDbType.VarChar).Value = vdrCompany.strInvCellPosition;
                }
                if (vdrCompany.IsNull("strInvCellDescription"))
                {
                    rcmd.Parameters.Add("@strInvCellDescription", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellDescription", SqlDbType.VarChar).Value = vdrCompany.strInvCellDescription;
                }
                // Rate, hours and value cells are sent as strings like the other cell entries, not
                // as numbers. Whatever text the row holds is written.
                if (vdrCompany.IsNull("strInvCellRate"))
                {
                    rcmd.Parameters.Add("@strInvCellRate", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellRate", SqlDbType.VarChar).Value = vdrCompany.strInvCellRate;
                }
                if (vdrCompany.IsNull("strInvCellHours"))
                {
                    rcmd.Parameters.Add("@strInvCellHours", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellHours", SqlDbType.VarChar).Value = vdrCompany.strInvCellHours;
                }
                if (vdrCompany.IsNull("strInvCellValue"))
                {
                    rcmd.Parameters.Add("@strInvCellValue", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellValue", SqlDbType.VarChar).Value = vdrCompany.strInvCellValue;
                }
                if (vdrCompany.IsNull("strInvCellReference"))
                {
                    rcmd.Parameters.Add("@strInvCellReference", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellReference", SqlDbType.VarChar).Value = vdrCompany.strInvCellReference;
                }
                if (vdrCompany.IsNull("strInvCellCoRegNo"))
                {
                    rcmd.Parameters.Add("@strInvCellCoRegNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellCoRegNo", SqlDbType.VarChar).Value = vdrCompany.strInvCellCoRegNo;
                }
                if (vdrCompany.IsNull("strInvCellVATNo"))
                {
                    rcmd.Parameters.Add("@strInvCellVATNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellVATNo", SqlDbType.VarChar).Value = vdrCompany.strInvCellVATNo;
                }
                // The invoice number and invoice date cells are strings too, so no date or number
                // parsing happens here.
                if (vdrCompany.IsNull("strInvCellInvoiceNo"))
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceNo", SqlDbType.VarChar).Value = vdrCompany.strInvCellInvoiceNo;
                }
                if (vdrCompany.IsNull("strInvCellInvoiceDate"))
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceDate", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceDate", SqlDbType.VarChar).Value = vdrCompany.strInvCellInvoiceDate;
                }
                if (vdrCompany.IsNull("strInvCellPONumber"))
                {
                    rcmd.Parameters.Add("@strInvCellPONumber", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellPONumber", SqlDbType.VarChar).Value = vdrCompany.strInvCellPONumber;
                }
                if (vdrCompany.IsNull("strInvCellAccountNo"))
                {
                    rcmd.Parameters.Add("@strInvCellAccountNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellAccountNo", SqlDbType.VarChar).Value = vdrCompany.strInvCellAccountNo;
                }
                if (vdrCompany.IsNull("strInvCellPaymentTerms"))
                {
                    rcmd.Parameters.Add("@strInvCellPaymentTerms", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellPaymentTerms", SqlDbType.VarChar).Value = vdrCompany.strInvCellPaymentTerms;
                }
                // The logo cell string is unrelated to the imgLogo binary above. Each is sent as
                // its own parameter.
                if (vdrCompany.IsNull("strInvCellLogo"))
                {
                    rcmd.Parameters.Add("@strInvCellLogo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellLogo", SqlDbType.VarChar).Value = vdrCompany.strInvCellLogo;
                }
                // The totals cells are three separate VarChar values with "" on null.
                if (vdrCompany.IsNull("strInvCellTotalNet"))
                {
                    rcmd.Parameters.Add("@strInvCellTotalNet", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellTotalNet", SqlDbType.VarChar).Value = vdrCompany.strInvCellTotalNet;
                }
                if (vdrCompany.IsNull("strInvCellTotalVAT"))
                {
                    rcmd.Parameters.Add("@strInvCellTotalVAT", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellTotalVAT", SqlDbType.VarChar).Value = vdrCompany.strInvCellTotalVAT;
                }
                if (vdrCompany.IsNull("strInvCellInvoiceTotal"))
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceTotal", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceTotal", SqlDbType.VarChar).Value = vdrCompany.strInvCellInvoiceTotal;
                }
                // The detail start row is the only integer among the invoice cell settings. A null
                // gives 0.
                if (vdrCompany.IsNull("lngInvoiceDetailStartRow"))
                {
                    rcmd.Parameters.Add("@lngInvoiceDetailStartRow", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngInvoiceDetailStartRow", SqlDbType.Int).Value = vdrCompany.lngInvoiceDetailStartRow;
                }
                if (vdrCompany.IsNull("strInvCellInvoiceHeading"))
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceHeading", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellInvoiceHeading", SqlDbType.VarChar).Value = vdrCompany.strInvCellInvoiceHeading;
                }
                // The invoice folder is VarChar text and is sent with no check that the folder
                // exists.
                if (vdrCompany.IsNull("strInvoiceFolder"))
                {
                    rcmd.Parameters.Add("@strInvoiceFolder", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceFolder", SqlDbType.VarChar).Value = vdrCompany.strInvoiceFolder;
                }
                if (vdrCompany.IsNull("strInvCellCustomerAddress"))
                {
                    rcmd.Parameters.Add("@strInvCellCustomerAddress", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvCellCustomerAddress", SqlDbType.VarChar).Value = vdrCompany.strInvCellCustomerAddress;
                }
                // The tree-view suppression flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnSuppressTreeView"))
                {
                    rcmd.Parameters.Add("@blnSuppressTreeView", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressTreeView", SqlDbType.Bit).Value = vdrCompany.blnSuppressTreeView;
                }
                // The serial number is stored as VarChar text, so leading zeros survive.
                if (vdrCompany.IsNull("strSubmissionSerialNo"))
                {
                    rcmd.Parameters.Add("@strSubmissionSerialNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSubmissionSerialNo", SqlDbType.VarChar).Value = vdrCompany.strSubmissionSerialNo;
                }
                // This integer falls back to 0, like the other integers.
                if (vdrCompany.IsNull("lngCompanyBacsNo"))
                {
                    rcmd.Parameters.Add("@lngCompanyBacsNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCompanyBacsNo", SqlDbType.Int).Value = vdrCompany.lngCompanyBacsNo;
                }
                // The two flags that follow are Bit values with false on null.
                if (vdrCompany.IsNull("blnShowERNI"))
                {
                    rcmd.Parameters.Add("@blnShowERNI", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowERNI", SqlDbType.Bit).Value = vdrCompany.blnShowERNI;
                }
                if (vdrCompany.IsNull("blnAllowHolAccRelease"))
                {
                    rcmd.Parameters.Add("@blnAllowHolAccRelease", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAllowHolAccRelease", SqlDbType.Bit).Value = vdrCompany.blnAllowHolAccRelease;
                }
                // The template reference is VarChar with a "" fallback.
                if (vdrCompany.IsNull("strTemplateRef"))
                {
                    rcmd.Parameters.Add("@strTemplateRef", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTemplateRef", SqlDbType.VarChar).Value = vdrCompany.strTemplateRef;
                }
                // lngGALRALIACompanyDatabaseID is an integer with 0 on null, written exactly as
                // the row holds it.
                if (vdrCompany.IsNull("lngGALRALIACompanyDatabaseID"))
                {
                    rcmd.Parameters.Add("@lngGALRALIACompanyDatabaseID", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGALRALIACompanyDatabaseID", SqlDbType.Int).Value = vdrCompany.lngGALRALIACompanyDatabaseID;
                }
                // This adjustment value is an Int column, so any fractional part has to be handled
                // before it reaches the row.
                if (vdrCompany.IsNull("lngBasicPayAdjustment"))
                {
                    rcmd.Parameters.Add("@lngBasicPayAdjustment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBasicPayAdjustment", SqlDbType.Int).Value = vdrCompany.lngBasicPayAdjustment;
                }
                // The flags from here through the format flags are each a Bit with false on null.
                if (vdrCompany.IsNull("blnThreePartP45Stat"))
                {
                    rcmd.Parameters.Add("@blnThreePartP45Stat", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnThreePartP45Stat", SqlDbType.Bit).Value = vdrCompany.blnThreePartP45Stat;
                }
                if (vdrCompany.IsNull("lngBacsPaymentType"))
                {
                    rcmd.Parameters.Add("@lngBacsPaymentType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBacsPaymentType", SqlDbType.Int).Value = vdrCompany.lngBacsPaymentType;
                }
                if (vdrCompany.IsNull("blnExcludeOnHold"))
                {
                    rcmd.Parameters.Add("@blnExcludeOnHold", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnExcludeOnHold", SqlDbType.Bit).Value = vdrCompany.blnExcludeOnHold;
                }
                if (vdrCompany.IsNull("blnShowErsNIEarnOnCalcAudit"))
                {
                    rcmd.Parameters.Add("@blnShowErsNIEarnOnCalcAudit", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowErsNIEarnOnCalcAudit", SqlDbType.Bit).Value = vdrCompany.blnShowErsNIEarnOnCalcAudit;
                }
                if (vdrCompany.IsNull("blnPrintBoxesOnMasterMailer"))
                {
                    rcmd.Parameters.Add("@blnPrintBoxesOnMasterMailer", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPrintBoxesOnMasterMailer", SqlDbType.Bit).Value = vdrCompany.blnPrintBoxesOnMasterMailer;
                }
                if (vdrCompany.IsNull("blnBankOfAmericaFormat"))
                {
                    rcmd.Parameters.Add("@blnBankOfAmericaFormat", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBankOfAmericaFormat", SqlDbType.Bit).Value = vdrCompany.blnBankOfAmericaFormat;
                }
                // The reference string is NVarChar with a "" fallback.
                if (vdrCompany.IsNull("strCMECReference"))
                {
                    rcmd.Parameters.Add("@strCMECReference", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCMECReference", SqlDbType.NVarChar).Value = vdrCompany.strCMECReference;
                }
                if (vdrCompany.IsNull("blnDEOFormat"))
                {
                    rcmd.Parameters.Add("@blnDEOFormat", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDEOFormat", SqlDbType.Bit).Value = vdrCompany.blnDEOFormat;
                }
                // The column and parameter are both spelled blnEncryptemail, and both spellings
                // must stay identical.
                if (vdrCompany.IsNull("blnEncryptemail"))
                {
                    rcmd.Parameters.Add("@blnEncryptemail", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEncryptemail", SqlDbType.Bit).Value = vdrCompany.blnEncryptemail;
                }
                if (vdrCompany.IsNull("blnSuppressAddressOPHZ"))
                {
                    rcmd.Parameters.Add("@blnSuppressAddressOPHZ", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSuppressAddressOPHZ", SqlDbType.Bit).Value = vdrCompany.blnSuppressAddressOPHZ;
                }
                // The next three strings are VarChar and are sent as "" when null.
                if (vdrCompany.IsNull("strAPACSBACSNumber"))
                {
                    rcmd.Parameters.Add("@strAPACSBACSNumber", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAPACSBACSNumber", SqlDbType.VarChar).Value = vdrCompany.strAPACSBACSNumber;
                }
                if (vdrCompany.IsNull("strAutoReportsFolder"))
                {
                    rcmd.Parameters.Add("@strAutoReportsFolder", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoReportsFolder", SqlDbType.VarChar).Value = vdrCompany.strAutoReportsFolder;
                }
                if (vdrCompany.IsNull("blnEmailPayslipToEmp"))
                {
                    rcmd.Parameters.Add("@blnEmailPayslipToEmp", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmailPayslipToEmp", SqlDbType.Bit).Value = vdrCompany.blnEmailPayslipToEmp;
                }
                if (vdrCompany.IsNull("strPayFreqMigrated"))
                {
                    rcmd.Parameters.Add("@strPayFreqMigrated", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPayFreqMigrated", SqlDbType.VarChar).Value = vdrCompany.strPayFreqMigrated;
                }
                if (vdrCompany.IsNull("blnSalaried"))
                {
                    rcmd.Parameters.Add("@blnSalaried", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaried", SqlDbType.Bit).Value = vdrCompany.blnSalaried;
                }
                // lngTargetPK is an ordinary column sent for every operation. It is separate from
                // the @lngPK parameter that only Update adds.
                if (vdrCompany.IsNull("lngTargetPK"))
                {
                    rcmd.Parameters.Add("@lngTargetPK", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTargetPK", SqlDbType.Int).Value = vdrCompany.lngTargetPK;
                }
                // The flags up to the irregular payment flag each convert null to false
                // independently.
                if (vdrCompany.IsNull("blnRTIEnabled"))
                {
                    rcmd.Parameters.Add("@blnRTIEnabled", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnRTIEnabled", SqlDbType.Bit).Value = vdrCompany.blnRTIEnabled;
                }
                if (vdrCompany.IsNull("blnBACSTELIP"))
                {
                    rcmd.Parameters.Add("@blnBACSTELIP", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBACSTELIP", SqlDbType.Bit).Value = vdrCompany.blnBACSTELIP;
                }
                if (vdrCompany.IsNull("lngFKRTILog"))
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrCompany.lngFKRTILog;
                }
                if (vdrCompany.IsNull("blnRTIOnboarded"))
                {
                    rcmd.Parameters.Add("@blnRTIOnboarded", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnRTIOnboarded", SqlDbType.Bit).Value = vdrCompany.blnRTIOnboarded;
                }
                if (vdrCompany.IsNull("blnFinalSubmissionSubmitted"))
                {
                    rcmd.Parameters.Add("@blnFinalSubmissionSubmitted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFinalSubmissionSubmitted", SqlDbType.Bit).Value = vdrCompany.blnFinalSubmissionSubmitted;
                }
                if (vdrCompany.IsNull("blnIrregularPayment"))
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", SqlDbType.Bit).Value = vdrCompany.blnIrregularPayment;
                }
                // NChar, used only for this column, is fixed-length on the server side. No size is
                // given to Add, so the length is taken from the string. An empty fallback is sent
                // as an empty NChar value.
                if (vdrCompany.IsNull("strNormalHoursWorked"))
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", SqlDbType.NChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", SqlDbType.NChar).Value = vdrCompany.strNormalHoursWorked;
                }
                // The holiday hours flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnHolidayHours"))
                {
                    rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = vdrCompany.blnHolidayHours;
                }
                // The holiday allowance, pay rate and standard hours are Float columns with 0d
                // fallbacks. For example, a rate of 9.5 with null hours sends 9.5 and 0.0.
                if (vdrCompany.IsNull("dblHolsAllowance"))
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", SqlDbType.Float).Value = vdrCompany.dblHolsAllowance;
                }
                if (vdrCompany.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = vdrCompany.lngFKLUPaymentMethod;
                }
                if (vdrCompany.IsNull("dblPayRate"))
                {
                    rcmd.Parameters.Add("@dblPayRate", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPayRate", SqlDbType.Float).Value = vdrCompany.dblPayRate;
                }
                if (vdrCompany.IsNull("dblStdHours"))
                {
                    rcmd.Parameters.Add("@dblStdHours", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblStdHours", SqlDbType.Float).Value = vdrCompany.dblStdHours;
                }
                // The pension scheme type, NI code and pension fund keys are integer keys with 0
                // on null. None is checked against its lookup.
                if (vdrCompany.IsNull("lngFKLUPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = vdrCompany.lngFKLUPensionSchemeType;
                }
                if (vdrCompany.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = vdrCompany.lngFKLUNICode;
                }
                if (vdrCompany.IsNull("lngFKPensionFund"))
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vdrCompany.lngFKPensionFund;
                }
                // The fax and website strings are NVarChar and are written as "" when absent.
                if (vdrCompany.IsNull("strFaxNumber"))
                {
                    rcmd.Parameters.Add("@strFaxNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strFaxNumber", SqlDbType.NVarChar).Value = vdrCompany.strFaxNumber;
                }
                if (vdrCompany.IsNull("strWebsite"))
                {
                    rcmd.Parameters.Add("@strWebsite", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWebsite", SqlDbType.NVarChar).Value = vdrCompany.strWebsite;
                }
                // This flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnHMRCPaymentQuarterly"))
                {
                    rcmd.Parameters.Add("@blnHMRCPaymentQuarterly", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHMRCPaymentQuarterly", SqlDbType.Bit).Value = vdrCompany.blnHMRCPaymentQuarterly;
                }
                // The work times string is VarChar.
                if (vdrCompany.IsNull("strWorkTimes"))
                {
                    rcmd.Parameters.Add("@strWorkTimes", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWorkTimes", SqlDbType.VarChar).Value = vdrCompany.strWorkTimes;
                }
                // NText parameters start here. They carry long Unicode text, and a null is still
                // sent as "" rather than DBNull.
                if (vdrCompany.IsNull("strQuarterlyRptText"))
                {
                    rcmd.Parameters.Add("@strQuarterlyRptText", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strQuarterlyRptText", SqlDbType.NText).Value = vdrCompany.strQuarterlyRptText;
                }
                if (vdrCompany.IsNull("strQuartRptModified"))
                {
                    rcmd.Parameters.Add("@strQuartRptModified", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strQuartRptModified", SqlDbType.NText).Value = vdrCompany.strQuartRptModified;
                }
                // The signature is NText with a "" fallback, like the other long text columns.
                if (vdrCompany.IsNull("strSignature"))
                {
                    rcmd.Parameters.Add("@strSignature", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSignature", SqlDbType.NText).Value = vdrCompany.strSignature;
                }
                // The direct payment flag is a Bit.
                if (vdrCompany.IsNull("blnPayDirect"))
                {
                    rcmd.Parameters.Add("@blnPayDirect", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPayDirect", SqlDbType.Bit).Value = vdrCompany.blnPayDirect;
                }
                // The total due and recovery amounts are Float with 0d fallbacks. Money values are
                // therefore stored as doubles, with binary rounding of decimal fractions.
                if (vdrCompany.IsNull("dblTotalDue"))
                {
                    rcmd.Parameters.Add("@dblTotalDue", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTotalDue", SqlDbType.Float).Value = vdrCompany.dblTotalDue;
                }
                if (vdrCompany.IsNull("dblEOYTotalSSPRecovery"))
                {
                    rcmd.Parameters.Add("@dblEOYTotalSSPRecovery", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEOYTotalSSPRecovery", SqlDbType.Float).Value = vdrCompany.dblEOYTotalSSPRecovery;
                }
                // The footer is NVarChar, not NText, so it is typed differently from the long text
                // fields just above.
                if (vdrCompany.IsNull("strFooter"))
                {
                    rcmd.Parameters.Add("@strFooter", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strFooter", SqlDbType.NVarChar).Value = vdrCompany.strFooter;
                }
                // This contact key is separate from lngFKContact near the top. Each has its own 0
                // fallback.
                if (vdrCompany.IsNull("lngFKContactBureau"))
                {
                    rcmd.Parameters.Add("@lngFKContactBureau", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKContactBureau", SqlDbType.Int).Value = vdrCompany.lngFKContactBureau;
                }
                // This flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnTotalLinesOnUmbrella"))
                {
                    rcmd.Parameters.Add("@blnTotalLinesOnUmbrella", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTotalLinesOnUmbrella", SqlDbType.Bit).Value = vdrCompany.blnTotalLinesOnUmbrella;
                }
                // The duty start date and the date after it use the shared default when null.
                if (vdrCompany.IsNull("dtmDutyStart"))
                {
                    rcmd.Parameters.Add("@dtmDutyStart", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDutyStart", SqlDbType.DateTime).Value = vdrCompany.dtmDutyStart;
                }
                // The column name is spelled dtmDBPasingEnd in both places, and the two must stay
                // identical.
                if (vdrCompany.IsNull("dtmDBPasingEnd"))
                {
                    rcmd.Parameters.Add("@dtmDBPasingEnd", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDBPasingEnd", SqlDbType.DateTime).Value = vdrCompany.dtmDBPasingEnd;
                }

                // Four postponement integers follow, one per named frequency. Each is null-checked
                // separately, so a row setting only the monthly value sends 0 for the other three.
                if (vdrCompany.IsNull("lngWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponement", SqlDbType.Int).Value = vdrCompany.lngWeeklyPostponement;
                }
                if (vdrCompany.IsNull("lngTwoWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponement", SqlDbType.Int).Value = vdrCompany.lngTwoWeeklyPostponement;
                }
                if (vdrCompany.IsNull("lngFourWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponement", SqlDbType.Int).Value = vdrCompany.lngFourWeeklyPostponement;
                }
                if (vdrCompany.IsNull("lngMonthlyPostponement"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponement", SqlDbType.Int).Value = vdrCompany.lngMonthlyPostponement;
                }
                // The number of parts is an integer with 0 on null. The unique part ID string that
                // follows is not tied to it here.
                if (vdrCompany.IsNull("lngEASNumberOfParts"))
                {
                    rcmd.Parameters.Add("@lngEASNumberOfParts", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEASNumberOfParts", SqlDbType.Int).Value = vdrCompany.lngEASNumberOfParts;
                }
                if (vdrCompany.IsNull("strEASUniquePartID"))
                {
                    rcmd.Parameters.Add("@strEASUniquePartID", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEASUniquePartID", SqlDbType.VarChar).Value = vdrCompany.strEASUniquePartID;
                }
                // The inactivity date uses the shared default when null.
                if (vdrCompany.IsNull("dtmEPSInactivityDate"))
                {
                    rcmd.Parameters.Add("@dtmEPSInactivityDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEPSInactivityDate", SqlDbType.DateTime).Value = vdrCompany.dtmEPSInactivityDate;
                }
                // The tax month and payment integers both fall back to 0.
                if (vdrCompany.IsNull("lngAnnualTaxMonth"))
                {
                    rcmd.Parameters.Add("@lngAnnualTaxMonth", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAnnualTaxMonth", SqlDbType.Int).Value = vdrCompany.lngAnnualTaxMonth;
                }
                if (vdrCompany.IsNull("lngHMRCPayment"))
                {
                    rcmd.Parameters.Add("@lngHMRCPayment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngHMRCPayment", SqlDbType.Int).Value = vdrCompany.lngHMRCPayment;
                }
                // The flags that follow are Bit values with false on null.
                if (vdrCompany.IsNull("blnSplitPAYEScheme"))
                {
                    rcmd.Parameters.Add("@blnSplitPAYEScheme", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSplitPAYEScheme", SqlDbType.Bit).Value = vdrCompany.blnSplitPAYEScheme;
                }
                if (vdrCompany.IsNull("blnOnePageCalcAuditReport"))
                {
                    rcmd.Parameters.Add("@blnOnePageCalcAuditReport", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnOnePageCalcAuditReport", SqlDbType.Bit).Value = vdrCompany.blnOnePageCalcAuditReport;
                }
                if (vdrCompany.IsNull("blnForiegnTaxDeduction"))
                {
                    rcmd.Parameters.Add("@blnForiegnTaxDeduction", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnForiegnTaxDeduction", SqlDbType.Bit).Value = vdrCompany.blnForiegnTaxDeduction;
                }
                // This integer key falls back to 0 and is sent regardless of whether the foreign
                // tax flag just above is true.
                if (vdrCompany.IsNull("lngFKAdditionDeductionForiegnTax"))
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeductionForiegnTax", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeductionForiegnTax", SqlDbType.Int).Value = vdrCompany.lngFKAdditionDeductionForiegnTax;
                }
                if (vdrCompany.IsNull("blnAllowTalmevikToAssessWorkers"))
                {
                    rcmd.Parameters.Add("@blnAllowTalmevikToAssessWorkers", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAllowTalmevikToAssessWorkers", SqlDbType.Bit).Value = vdrCompany.blnAllowTalmevikToAssessWorkers;
                }
                // This pension scheme key is separate from lngFKLUPensionSchemeType above. The two
                // are never compared here.
                if (vdrCompany.IsNull("lngFKAEPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKAEPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAEPensionSchemeType", SqlDbType.Int).Value = vdrCompany.lngFKAEPensionSchemeType;
                }
                // The anniversary date falls back to the shared default date.
                if (vdrCompany.IsNull("dtmThreeYearAnniversary"))
                {
                    rcmd.Parameters.Add("@dtmThreeYearAnniversary", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmThreeYearAnniversary", SqlDbType.DateTime).Value = vdrCompany.dtmThreeYearAnniversary;
                }
                if (vdrCompany.IsNull("blnStagingAssesmentRun"))
                {
                    rcmd.Parameters.Add("@blnStagingAssesmentRun", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStagingAssesmentRun", SqlDbType.Bit).Value = vdrCompany.blnStagingAssesmentRun;
                }
                // The allowance value is stored as an Int, unlike the Float allowance further
                // down.
                if (vdrCompany.IsNull("lngEmploymentAllowance"))
                {
                    rcmd.Parameters.Add("@lngEmploymentAllowance", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEmploymentAllowance", SqlDbType.Int).Value = vdrCompany.lngEmploymentAllowance;
                }
                // The two UTR strings are NVarChar with "" fallbacks.
                if (vdrCompany.IsNull("strCOTAXUTR"))
                {
                    rcmd.Parameters.Add("@strCOTAXUTR", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCOTAXUTR", SqlDbType.NVarChar).Value = vdrCompany.strCOTAXUTR;
                }
                if (vdrCompany.IsNull("strSAUTR"))
                {
                    rcmd.Parameters.Add("@strSAUTR", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSAUTR", SqlDbType.NVarChar).Value = vdrCompany.strSAUTR;
                }
                // This second bank account key is independent of @lngFKBankAccount at the top.
                // Both can be 0, both can be set, and nothing here ties them together.
                if (vdrCompany.IsNull("lngFKBankAccountHMRC"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccountHMRC", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccountHMRC", SqlDbType.Int).Value = vdrCompany.lngFKBankAccountHMRC;
                }
                // The two flags about bank details are separate Bit values.
                if (vdrCompany.IsNull("blnUseBankForHMRCREpayments"))
                {
                    rcmd.Parameters.Add("@blnUseBankForHMRCREpayments", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUseBankForHMRCREpayments", SqlDbType.Bit).Value = vdrCompany.blnUseBankForHMRCREpayments;
                }
                if (vdrCompany.IsNull("blnBankAccountDetailsSentToHMRC"))
                {
                    rcmd.Parameters.Add("@blnBankAccountDetailsSentToHMRC", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBankAccountDetailsSentToHMRC", SqlDbType.Bit).Value = vdrCompany.blnBankAccountDetailsSentToHMRC;
                }
                // The submission date uses the shared default when null.
                if (vdrCompany.IsNull("dtmEmpAllowSubmissionDate"))
                {
                    rcmd.Parameters.Add("@dtmEmpAllowSubmissionDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEmpAllowSubmissionDate", SqlDbType.DateTime).Value = vdrCompany.dtmEmpAllowSubmissionDate;
                }
                // The flags up to the delay date are each a Bit with false on null.
                if (vdrCompany.IsNull("blnMicroEmployerTempRelaxation"))
                {
                    rcmd.Parameters.Add("@blnMicroEmployerTempRelaxation", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMicroEmployerTempRelaxation", SqlDbType.Bit).Value = vdrCompany.blnMicroEmployerTempRelaxation;
                }
                if (vdrCompany.IsNull("blnPostponeAssessonStaging"))
                {
                    rcmd.Parameters.Add("@blnPostponeAssessonStaging", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPostponeAssessonStaging", SqlDbType.Bit).Value = vdrCompany.blnPostponeAssessonStaging;
                }
                if (vdrCompany.IsNull("blnPostponeNewEmployees"))
                {
                    rcmd.Parameters.Add("@blnPostponeNewEmployees", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPostponeNewEmployees", SqlDbType.Bit).Value = vdrCompany.blnPostponeNewEmployees;
                }
                if (vdrCompany.IsNull("blnEnableEJPostponement"))
                {
                    rcmd.Parameters.Add("@blnEnableEJPostponement", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEnableEJPostponement", SqlDbType.Bit).Value = vdrCompany.blnEnableEJPostponement;
                }
                if (vdrCompany.IsNull("blnPRPalignedToTaxperiod"))
                {
                    rcmd.Parameters.Add("@blnPRPalignedToTaxperiod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPRPalignedToTaxperiod", SqlDbType.Bit).Value = vdrCompany.blnPRPalignedToTaxperiod;
                }
                if (vdrCompany.IsNull("blnProRataAgreement"))
                {
                    rcmd.Parameters.Add("@blnProRataAgreement", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnProRataAgreement", SqlDbType.Bit).Value = vdrCompany.blnProRataAgreement;
                }
                // The delay date falls back to the shared default date.
                if (vdrCompany.IsNull("dtmDelayAssessmentDate"))
                {
                    rcmd.Parameters.Add("@dtmDelayAssessmentDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDelayAssessmentDate", SqlDbType.DateTime).Value = vdrCompany.dtmDelayAssessmentDate;
                }
                // The new-employee postponement integers mirror the four frequency values above
                // but are separate columns. A null in any of them gives 0.
                if (vdrCompany.IsNull("lngWeeklyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrCompany.lngWeeklyPostponementNewEmp;
                }
                if (vdrCompany.IsNull("lngTwoWeeklyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrCompany.lngTwoWeeklyPostponementNewEmp;
                }
                if (vdrCompany.IsNull("lngFourWeeklyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrCompany.lngFourWeeklyPostponementNewEmp;
                }
                if (vdrCompany.IsNull("lngMonthlyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementNewEmp", SqlDbType.Int).Value = vdrCompany.lngMonthlyPostponementNewEmp;
                }
                // The "all new employees" value is an integer, not a Bit, so it is stored as a
                // number with 0 on null.
                if (vdrCompany.IsNull("lngPostponeAllNewEmps"))
                {
                    rcmd.Parameters.Add("@lngPostponeAllNewEmps", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPostponeAllNewEmps", SqlDbType.Int).Value = vdrCompany.lngPostponeAllNewEmps;
                }
                // The next set of four postponement integers follows the same pattern, with 0 on
                // null.
                if (vdrCompany.IsNull("lngWeeklyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementEJ", SqlDbType.Int).Value = vdrCompany.lngWeeklyPostponementEJ;
                }
                if (vdrCompany.IsNull("lngTwoWeeklyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementEJ", SqlDbType.Int).Value = vdrCompany.lngTwoWeeklyPostponementEJ;
                }
                if (vdrCompany.IsNull("lngFourWeeklyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementEJ", SqlDbType.Int).Value = vdrCompany.lngFourWeeklyPostponementEJ;
                }
                if (vdrCompany.IsNull("lngMonthlyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementEJ", SqlDbType.Int).Value = vdrCompany.lngMonthlyPostponementEJ;
                }
                // This integer also falls back to 0.
                if (vdrCompany.IsNull("lngPostponeAllEJs"))
                {
                    rcmd.Parameters.Add("@lngPostponeAllEJs", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPostponeAllEJs", SqlDbType.Int).Value = vdrCompany.lngPostponeAllEJs;
                }
                // The three postponement-option flags are Bit values with false on null.
                if (vdrCompany.IsNull("blnDefineOwnPostponementOnStaging"))
                {
                    rcmd.Parameters.Add("@blnDefineOwnPostponementOnStaging", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDefineOwnPostponementOnStaging", SqlDbType.Bit).Value = vdrCompany.blnDefineOwnPostponementOnStaging;
                }
                if (vdrCompany.IsNull("blnWholeMonthPostponementOnNewEmp"))
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnNewEmp", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnNewEmp", SqlDbType.Bit).Value = vdrCompany.blnWholeMonthPostponementOnNewEmp;
                }
                if (vdrCompany.IsNull("blnWholeMonthPostponementOnEJ"))
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnEJ", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnEJ", SqlDbType.Bit).Value = vdrCompany.blnWholeMonthPostponementOnEJ;
                }
                // Columns whose names contain "enm" or "Enum" hold enum values as plain integers.
                // A null is written as 0, which is the default value of any C# enum later read
                // back from the column.
                if (vdrCompany.IsNull("lngEffectiveDateOption"))
                {
                    rcmd.Parameters.Add("@lngEffectiveDateOption", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEffectiveDateOption", SqlDbType.Int).Value = vdrCompany.lngEffectiveDateOption;
                }
                if (vdrCompany.IsNull("lngEmailDeliveryMethodEnum"))
                {
                    rcmd.Parameters.Add("@lngEmailDeliveryMethodEnum", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEmailDeliveryMethodEnum", SqlDbType.Int).Value = vdrCompany.lngEmailDeliveryMethodEnum;
                }
                // The email server, login and sender fields are NVarChar with "" fallbacks.
                if (vdrCompany.IsNull("strEmailSmtpServer"))
                {
                    rcmd.Parameters.Add("@strEmailSmtpServer", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSmtpServer", SqlDbType.NVarChar).Value = vdrCompany.strEmailSmtpServer;
                }
                // The port number is an integer. A null port is sent as 0 and not replaced by any
                // standard port here.
                if (vdrCompany.IsNull("lngEmailSmtpPortNo"))
                {
                    rcmd.Parameters.Add("@lngEmailSmtpPortNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEmailSmtpPortNo", SqlDbType.Int).Value = vdrCompany.lngEmailSmtpPortNo;
                }
                if (vdrCompany.IsNull("strEmailLoginName"))
                {
                    rcmd.Parameters.Add("@strEmailLoginName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailLoginName", SqlDbType.NVarChar).Value = vdrCompany.strEmailLoginName;
                }
                if (vdrCompany.IsNull("strEmailLoginPassword"))
                {
                    rcmd.Parameters.Add("@strEmailLoginPassword", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailLoginPassword", SqlDbType.NVarChar).Value = vdrCompany.strEmailLoginPassword;
                }
                if (vdrCompany.IsNull("strEmailSenderName"))
                {
                    rcmd.Parameters.Add("@strEmailSenderName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSenderName", SqlDbType.NVarChar).Value = vdrCompany.strEmailSenderName;
                }
                // This allowance is a Float with a 0d fallback, unlike the Int allowance column
                // above.
                if (vdrCompany.IsNull("dblBFEmpAllowance"))
                {
                    rcmd.Parameters.Add("@dblBFEmpAllowance", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFEmpAllowance", SqlDbType.Float).Value = vdrCompany.dblBFEmpAllowance;
                }
                // This period integer falls back to 0.
                if (vdrCompany.IsNull("lngEASetAndEPSSubmittedPeriod"))
                {
                    rcmd.Parameters.Add("@lngEASetAndEPSSubmittedPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEASetAndEPSSubmittedPeriod", SqlDbType.Int).Value = vdrCompany.lngEASetAndEPSSubmittedPeriod;
                }
                // The SSL flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnEmailSmtpSSL"))
                {
                    rcmd.Parameters.Add("@blnEmailSmtpSSL", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmailSmtpSSL", SqlDbType.Bit).Value = vdrCompany.blnEmailSmtpSSL;
                }
                if (vdrCompany.IsNull("strEmailSenderAddress"))
                {
                    rcmd.Parameters.Add("@strEmailSenderAddress", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSenderAddress", SqlDbType.NVarChar).Value = vdrCompany.strEmailSenderAddress;
                }
                // The reported-inactivity date uses the shared default when null.
                if (vdrCompany.IsNull("dtmLastDateOfReportedInactivity"))
                {
                    rcmd.Parameters.Add("@dtmLastDateOfReportedInactivity", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLastDateOfReportedInactivity", SqlDbType.DateTime).Value = vdrCompany.dtmLastDateOfReportedInactivity;
                }
                // The email subject and message are NText values with "" on null.
                if (vdrCompany.IsNull("strEmailSubject"))
                {
                    rcmd.Parameters.Add("@strEmailSubject", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailSubject", SqlDbType.NText).Value = vdrCompany.strEmailSubject;
                }
                if (vdrCompany.IsNull("strEmailMessage"))
                {
                    rcmd.Parameters.Add("@strEmailMessage", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailMessage", SqlDbType.NText).Value = vdrCompany.strEmailMessage;
                }
                // The portal status enum is an integer with 0 on null.
                if (vdrCompany.IsNull("lngenmPortalStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = vdrCompany.lngenmPortalStatus;
                }
                // One of only two BigInt parameters in the method. The null fallback is the int
                // literal 0, which SqlClient converts to the 64-bit type. A present value is
                // passed through from the row.
                if (vdrCompany.IsNull("lngWPKCompany"))
                {
                    rcmd.Parameters.Add("@lngWPKCompany", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKCompany", SqlDbType.BigInt).Value = vdrCompany.lngWPKCompany;
                }
                // The portal row status enum falls back to 0.
                if (vdrCompany.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrCompany.lngenmPortalRowStatus;
                }
                // This period integer falls back to 0.
                if (vdrCompany.IsNull("lngEABroughtForwardPeriod"))
                {
                    rcmd.Parameters.Add("@lngEABroughtForwardPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEABroughtForwardPeriod", SqlDbType.Int).Value = vdrCompany.lngEABroughtForwardPeriod;
                }
                // The compliance and letter flags up to the email subject are independent Bit
                // values.
                if (vdrCompany.IsNull("blnAEActionPlanCreated"))
                {
                    rcmd.Parameters.Add("@blnAEActionPlanCreated", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEActionPlanCreated", SqlDbType.Bit).Value = vdrCompany.blnAEActionPlanCreated;
                }
                if (vdrCompany.IsNull("blnAECostAnalysisProduced"))
                {
                    rcmd.Parameters.Add("@blnAECostAnalysisProduced", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAECostAnalysisProduced", SqlDbType.Bit).Value = vdrCompany.blnAECostAnalysisProduced;
                }
                if (vdrCompany.IsNull("blnAEEmployerDataVerified"))
                {
                    rcmd.Parameters.Add("@blnAEEmployerDataVerified", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEEmployerDataVerified", SqlDbType.Bit).Value = vdrCompany.blnAEEmployerDataVerified;
                }
                if (vdrCompany.IsNull("blnAEDeclarationOfComplianceSubmitted"))
                {
                    rcmd.Parameters.Add("@blnAEDeclarationOfComplianceSubmitted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEDeclarationOfComplianceSubmitted", SqlDbType.Bit).Value = vdrCompany.blnAEDeclarationOfComplianceSubmitted;
                }
                if (vdrCompany.IsNull("blnTalmevikToSubmitAEComms"))
                {
                    rcmd.Parameters.Add("@blnTalmevikToSubmitAEComms", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTalmevikToSubmitAEComms", SqlDbType.Bit).Value = vdrCompany.blnTalmevikToSubmitAEComms;
                }
                if (vdrCompany.IsNull("blnTalmevikToProduceAELetters"))
                {
                    rcmd.Parameters.Add("@blnTalmevikToProduceAELetters", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTalmevikToProduceAELetters", SqlDbType.Bit).Value = vdrCompany.blnTalmevikToProduceAELetters;
                }
                // The company email subject and message are NText. They are separate from
                // strEmailSubject and strEmailMessage above, and each gets its own "" fallback.
                if (vdrCompany.IsNull("strCompanyEmailSubject"))
                {
                    rcmd.Parameters.Add("@strCompanyEmailSubject", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyEmailSubject", SqlDbType.NText).Value = vdrCompany.strCompanyEmailSubject;
                }
                if (vdrCompany.IsNull("strCompanyEmailMessage"))
                {
                    rcmd.Parameters.Add("@strCompanyEmailMessage", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyEmailMessage", SqlDbType.NText).Value = vdrCompany.strCompanyEmailMessage;
                }
                // This flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnNestRetrieveCurrentSetupDetails"))
                {
                    rcmd.Parameters.Add("@blnNestRetrieveCurrentSetupDetails", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNestRetrieveCurrentSetupDetails", SqlDbType.Bit).Value = vdrCompany.blnNestRetrieveCurrentSetupDetails;
                }
                // The payslip date setting, day of month, week in month and day of week are four
                // separate integers. None constrains the others here: a day of month of 31 passes
                // through unchanged alongside any week or weekday value.
                if (vdrCompany.IsNull("lngenmMonthlyPayslipDateSetting"))
                {
                    rcmd.Parameters.Add("@lngenmMonthlyPayslipDateSetting", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmMonthlyPayslipDateSetting", SqlDbType.Int).Value = vdrCompany.lngenmMonthlyPayslipDateSetting;
                }
                if (vdrCompany.IsNull("lngDayOfMonth"))
                {
                    rcmd.Parameters.Add("@lngDayOfMonth", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngDayOfMonth", SqlDbType.Int).Value = vdrCompany.lngDayOfMonth;
                }
                if (vdrCompany.IsNull("lngenmWeekInMonth"))
                {
                    rcmd.Parameters.Add("@lngenmWeekInMonth", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmWeekInMonth", SqlDbType.Int).Value = vdrCompany.lngenmWeekInMonth;
                }
                if (vdrCompany.IsNull("lngenmDayOfWeek"))
                {
                    rcmd.Parameters.Add("@lngenmDayOfWeek", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmDayOfWeek", SqlDbType.Int).Value = vdrCompany.lngenmDayOfWeek;
                }
                // The notes field is NText with "" on null.
                if (vdrCompany.IsNull("strAutoEnrolmentNotes"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentNotes", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentNotes", SqlDbType.NText).Value = vdrCompany.strAutoEnrolmentNotes;
                }
                // The next anniversary date is separate from dtmThreeYearAnniversary above. Both
                // use the shared default when null.
                if (vdrCompany.IsNull("dtmNextThreeYearAnniversary"))
                {
                    rcmd.Parameters.Add("@dtmNextThreeYearAnniversary", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmNextThreeYearAnniversary", SqlDbType.DateTime).Value = vdrCompany.dtmNextThreeYearAnniversary;
                }
                // The invoicing settings start with integer and enum values, each with 0 on null.
                if (vdrCompany.IsNull("lngFKLUInvoiceFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUInvoiceFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUInvoiceFrequency", SqlDbType.Int).Value = vdrCompany.lngFKLUInvoiceFrequency;
                }
                if (vdrCompany.IsNull("lngenmInvoiceMethod"))
                {
                    rcmd.Parameters.Add("@lngenmInvoiceMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmInvoiceMethod", SqlDbType.Int).Value = vdrCompany.lngenmInvoiceMethod;
                }
                // The due days value is sent as held. A null gives 0, not a default term.
                if (vdrCompany.IsNull("lngInvoiceDueDays"))
                {
                    rcmd.Parameters.Add("@lngInvoiceDueDays", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngInvoiceDueDays", SqlDbType.Int).Value = vdrCompany.lngInvoiceDueDays;
                }
                if (vdrCompany.IsNull("lngenmAutoChaseLevel"))
                {
                    rcmd.Parameters.Add("@lngenmAutoChaseLevel", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAutoChaseLevel", SqlDbType.Int).Value = vdrCompany.lngenmAutoChaseLevel;
                }
                // The VAT and invoicing flags are Bit values with false on null.
                if (vdrCompany.IsNull("blnVATApplicable"))
                {
                    rcmd.Parameters.Add("@blnVATApplicable", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnVATApplicable", SqlDbType.Bit).Value = vdrCompany.blnVATApplicable;
                }
                if (vdrCompany.IsNull("blnEnableInvoicing"))
                {
                    rcmd.Parameters.Add("@blnEnableInvoicing", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEnableInvoicing", SqlDbType.Bit).Value = vdrCompany.blnEnableInvoicing;
                }
                // The invoice prefix and suffix are NVarChar strings. They are separate from the
                // integer number seed that follows and are never combined here.
                if (vdrCompany.IsNull("strInvoicePrefix"))
                {
                    rcmd.Parameters.Add("@strInvoicePrefix", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoicePrefix", SqlDbType.NVarChar).Value = vdrCompany.strInvoicePrefix;
                }
                if (vdrCompany.IsNull("strInvoiceSuffix"))
                {
                    rcmd.Parameters.Add("@strInvoiceSuffix", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strInvoiceSuffix", SqlDbType.NVarChar).Value = vdrCompany.strInvoiceSuffix;
                }
                // The number seed is an Int, sent as held with 0 on null.
                if (vdrCompany.IsNull("lngInvoiceNumberSeed"))
                {
                    rcmd.Parameters.Add("@lngInvoiceNumberSeed", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngInvoiceNumberSeed", SqlDbType.Int).Value = vdrCompany.lngInvoiceNumberSeed;
                }
                // This enum integer falls back to 0.
                if (vdrCompany.IsNull("lngenmPayPeriodPRPType"))
                {
                    rcmd.Parameters.Add("@lngenmPayPeriodPRPType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPayPeriodPRPType", SqlDbType.Int).Value = vdrCompany.lngenmPayPeriodPRPType;
                }
                // The four letter fields are NText with "" on null.
                if (vdrCompany.IsNull("strAutoEnrolmentLetter"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentLetter", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentLetter", SqlDbType.NText).Value = vdrCompany.strAutoEnrolmentLetter;
                }
                if (vdrCompany.IsNull("strAutoEnrolmentInsert"))
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentInsert", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAutoEnrolmentInsert", SqlDbType.NText).Value = vdrCompany.strAutoEnrolmentInsert;
                }
                if (vdrCompany.IsNull("strNonEnrolmentLetter"))
                {
                    rcmd.Parameters.Add("@strNonEnrolmentLetter", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNonEnrolmentLetter", SqlDbType.NText).Value = vdrCompany.strNonEnrolmentLetter;
                }
                if (vdrCompany.IsNull("strPostponementLetter"))
                {
                    rcmd.Parameters.Add("@strPostponementLetter", SqlDbType.NText).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostponementLetter", SqlDbType.NText).Value = vdrCompany.strPostponementLetter;
                }
                // The sync date and re-enrolment date use the shared default when null.
                if (vdrCompany.IsNull("dtmLastSyncedWithPensionProvider"))
                {
                    rcmd.Parameters.Add("@dtmLastSyncedWithPensionProvider", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLastSyncedWithPensionProvider", SqlDbType.DateTime).Value = vdrCompany.dtmLastSyncedWithPensionProvider;
                }
                if (vdrCompany.IsNull("dtmReEnrolmentDate"))
                {
                    rcmd.Parameters.Add("@dtmReEnrolmentDate", SqlDbType.DateTime).Value = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmReEnrolmentDate", SqlDbType.DateTime).Value = vdrCompany.dtmReEnrolmentDate;
                }
                // The two strings that follow are NVarChar with "" fallbacks.
                if (vdrCompany.IsNull("strCompaniesHouseNumber"))
                {
                    rcmd.Parameters.Add("@strCompaniesHouseNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompaniesHouseNumber", SqlDbType.NVarChar).Value = vdrCompany.strCompaniesHouseNumber;
                }
                if (vdrCompany.IsNull("strMiraRexLetterCode"))
                {
                    rcmd.Parameters.Add("@strMiraRexLetterCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strMiraRexLetterCode", SqlDbType.NVarChar).Value = vdrCompany.strMiraRexLetterCode;
                }
                // The two configuration flags are Bit values with false on null.
                if (vdrCompany.IsNull("blnCompanyAutoEnrolmentSettingsSelected"))
                {
                    rcmd.Parameters.Add("@blnCompanyAutoEnrolmentSettingsSelected", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCompanyAutoEnrolmentSettingsSelected", SqlDbType.Bit).Value = vdrCompany.blnCompanyAutoEnrolmentSettingsSelected;
                }
                if (vdrCompany.IsNull("blnQualifyingEarningsConfigured"))
                {
                    rcmd.Parameters.Add("@blnQualifyingEarningsConfigured", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnQualifyingEarningsConfigured", SqlDbType.Bit).Value = vdrCompany.blnQualifyingEarningsConfigured;
                }
                // This enum integer falls back to 0.
                if (vdrCompany.IsNull("lngenmNetToGrossPensionOperation"))
                {
                    rcmd.Parameters.Add("@lngenmNetToGrossPensionOperation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmNetToGrossPensionOperation", SqlDbType.Int).Value = vdrCompany.lngenmNetToGrossPensionOperation;
                }
                // The accounting reference is NVarChar with a "" fallback.
                if (vdrCompany.IsNull("strAccountingReference"))
                {
                    rcmd.Parameters.Add("@strAccountingReference", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountingReference", SqlDbType.NVarChar).Value = vdrCompany.strAccountingReference;
                }
                if (vdrCompany.IsNull("lngenmBillingModel"))
                {
                    rcmd.Parameters.Add("@lngenmBillingModel", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmBillingModel", SqlDbType.Int).Value = vdrCompany.lngenmBillingModel;
                }
                // The second BigInt parameter. It takes the int literal 0 on null, like
                // lngWPKCompany above.
                if (vdrCompany.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrCompany.lngWFKPortalRegistration;
                }
                // The claim status enum is an integer with 0 on null.
                if (vdrCompany.IsNull("lngenmApprenticeLevyClaimStatus"))
                {
                    rcmd.Parameters.Add("@lngenmApprenticeLevyClaimStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmApprenticeLevyClaimStatus", SqlDbType.Int).Value = vdrCompany.lngenmApprenticeLevyClaimStatus;
                }
                // The levy allowance, levy paid, the two override amounts and the discount below
                // are Float with 0d on null. An override and an unset override therefore both
                // arrive as 0.0.
                if (vdrCompany.IsNull("dblApprenticeLevyAllowance"))
                {
                    rcmd.Parameters.Add("@dblApprenticeLevyAllowance", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblApprenticeLevyAllowance", SqlDbType.Float).Value = vdrCompany.dblApprenticeLevyAllowance;
                }
                if (vdrCompany.IsNull("dblBFApprenticeLevyPaid"))
                {
                    rcmd.Parameters.Add("@dblBFApprenticeLevyPaid", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFApprenticeLevyPaid", SqlDbType.Float).Value = vdrCompany.dblBFApprenticeLevyPaid;
                }
                // This period integer falls back to 0.
                if (vdrCompany.IsNull("lngApprenticeLevyBFPeriod"))
                {
                    rcmd.Parameters.Add("@lngApprenticeLevyBFPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngApprenticeLevyBFPeriod", SqlDbType.Int).Value = vdrCompany.lngApprenticeLevyBFPeriod;
                }
                // This flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnAERedeclarationOfComplianceSubmitted"))
                {
                    rcmd.Parameters.Add("@blnAERedeclarationOfComplianceSubmitted", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAERedeclarationOfComplianceSubmitted", SqlDbType.Bit).Value = vdrCompany.blnAERedeclarationOfComplianceSubmitted;
                }
                if (vdrCompany.IsNull("dblInvoiceDiscountAmount"))
                {
                    rcmd.Parameters.Add("@dblInvoiceDiscountAmount", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblInvoiceDiscountAmount", SqlDbType.Float).Value = vdrCompany.dblInvoiceDiscountAmount;
                }
                // This earnings flag is a Bit with false on null.
                if (vdrCompany.IsNull("blnBasicPlusHolidayInUmbrellaEarnings"))
                {
                    rcmd.Parameters.Add("@blnBasicPlusHolidayInUmbrellaEarnings", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBasicPlusHolidayInUmbrellaEarnings", SqlDbType.Bit).Value = vdrCompany.blnBasicPlusHolidayInUmbrellaEarnings;
                }
                if (vdrCompany.IsNull("dblApprenticeLevyOverride"))
                {
                    rcmd.Parameters.Add("@dblApprenticeLevyOverride", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblApprenticeLevyOverride", SqlDbType.Float).Value = vdrCompany.dblApprenticeLevyOverride;
                }
                if (vdrCompany.IsNull("dblApprenticeLevyAllowanceOverride"))
                {
                    rcmd.Parameters.Add("@dblApprenticeLevyAllowanceOverride", SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblApprenticeLevyAllowanceOverride", SqlDbType.Float).Value = vdrCompany.dblApprenticeLevyAllowanceOverride;
                }
                // The invoice date option enum falls back to 0.
                if (vdrCompany.IsNull("lngenmInvoiceDateOption"))
                {
                    rcmd.Parameters.Add("@lngenmInvoiceDateOption", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmInvoiceDateOption", SqlDbType.Int).Value = vdrCompany.lngenmInvoiceDateOption;
                }
                // The BACS reference is VarChar, so it is sent as non-Unicode text.
                if (vdrCompany.IsNull("strBACSReference"))
                {
                    rcmd.Parameters.Add("@strBACSReference", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBACSReference", SqlDbType.VarChar).Value = vdrCompany.strBACSReference;
                }
                // The portal settings from here to the end are enum integers with 0 on null. A row
                // with only some of them set sends 0 for each of the others.
                if (vdrCompany.IsNull("lngenmPortalSynchronisation"))
                {
                    rcmd.Parameters.Add("@lngenmPortalSynchronisation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalSynchronisation", SqlDbType.Int).Value = vdrCompany.lngenmPortalSynchronisation;
                }
                if (vdrCompany.IsNull("lngenmEmployeePortalAccess"))
                {
                    rcmd.Parameters.Add("@lngenmEmployeePortalAccess", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmEmployeePortalAccess", SqlDbType.Int).Value = vdrCompany.lngenmEmployeePortalAccess;
                }
                if (vdrCompany.IsNull("lngenmEmployeePayslipReleaseTiming"))
                {
                    rcmd.Parameters.Add("@lngenmEmployeePayslipReleaseTiming", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmEmployeePayslipReleaseTiming", SqlDbType.Int).Value = vdrCompany.lngenmEmployeePayslipReleaseTiming;
                }
                if (vdrCompany.IsNull("lngenmEmployeeP60ReleaseTiming"))
                {
                    rcmd.Parameters.Add("@lngenmEmployeeP60ReleaseTiming", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmEmployeeP60ReleaseTiming", SqlDbType.Int).Value = vdrCompany.lngenmEmployeeP60ReleaseTiming;
                }
                if (vdrCompany.IsNull("lngenmEmployeeP45ReleaseTiming"))
                {
                    rcmd.Parameters.Add("@lngenmEmployeeP45ReleaseTiming", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmEmployeeP45ReleaseTiming", SqlDbType.Int).Value = vdrCompany.lngenmEmployeeP45ReleaseTiming;
                }
                if (vdrCompany.IsNull("lngenmPayslipType"))
                {
                    rcmd.Parameters.Add("@lngenmPayslipType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPayslipType", SqlDbType.Int).Value = vdrCompany.lngenmPayslipType;
                }
                if (vdrCompany.IsNull("lngenmCompanyPortalAccess"))
                {
                    rcmd.Parameters.Add("@lngenmCompanyPortalAccess", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmCompanyPortalAccess", SqlDbType.Int).Value = vdrCompany.lngenmCompanyPortalAccess;
                }
                if (vdrCompany.IsNull("lngenmAllowCompanyToSetRemittancePaid"))
                {
                    rcmd.Parameters.Add("@lngenmAllowCompanyToSetRemittancePaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The last column added. A command that completes the walk holds one parameter
                    // per column handled above, plus @lngPK on Update.
                    rcmd.Parameters.Add("@lngenmAllowCompanyToSetRemittancePaid", SqlDbType.Int).Value = vdrCompany.lngenmAllowCompanyToSetRemittancePaid;
                }
            }
            catch (SqlException exc)
            {
                // Both handlers rethrow, so a caller that receives a return value always receives
                // true. Any failure reaches the caller as the exception itself, with rcmd holding
                // only the parameters added before the failing column.
                objSqlParameter = false;
                throw exc;
            }

            catch (Exception exc)
            {
                // Any other failure, such as an unknown column name passed to IsNull or a failed
                // typed-property read, is handled the same way as a SqlException: it is passed on,
                // never reported through the return value.
                objSqlParameter = false;
                throw exc;
            }

            // This is reached only when every Add completed, so the value returned here is the
            // true set at the start.
            return objSqlParameter;
        }
    }
}
