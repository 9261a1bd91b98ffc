/*
 * Maps field names and values between a portal format and local database columns, and builds
 * objects from ADO.NET tables by reflection. The classifier decides whether a portal field exists
 * locally, needs conversion, or is absent. The converters then rename foreign-key, enum and
 * decimal fields to their local columns and swap the value for a local primary key found through
 * the lookup classes. GetUserFriendlyFieldValue works the other way, turning local keys and enum
 * numbers into display text, while the Populate methods copy columns into same-named properties
 * and ask GetExcludePropertyState which ones to skip. The class declares no fields, so no state is
 * shared between calls.
 */
using System;
using System.Linq;
using System.Data;
using System.Collections.Generic;
using DraleRix.Generic;
using DraleRix.Portal;
using DraleRix.Payroll;
using System.Reflection;
using QUAVOLIX.Datasets.Standard;
using OBROTOR.Classes.WebAPI;
using OBROTOR.Classes.WebAPI.Standard;
using PortalFieldExistsInLocalDB = DraleRix.Portal.Enums.PortalFieldExistsInLocalDB;
using PayrollEnums = DraleRix.Payroll.EnumConversion.clsEnumConversion;
using AutoEnrolmentEnums = DraleRix.AutoEnrolment.EnumConversion.clsEnumConversion;
using SharedEnums = DraleRix.Payroll.Enums;
using System.Collections;
using QUAVOLIX;
using OBROTOR.Classes;
using System.Data.SqlClient;

namespace OBROTOR
{
    /// <summary>
    /// Every method is static and creates its own lookup objects and typed tables, so results
    /// depend only on the arguments and on what the lookup classes read.
    /// </summary>
    public class clsConversion
    {
        #region "Local Database"

        /// <summary>
        /// Classifies a portal field against a local table and reports the outcome through the ref
        /// enum. The checks run in order: an existing column wins (TRUE, or REQUIRES_CONVERSION for
        /// "dtm" names); otherwise a "dec" name is tried under its "dbl" twin; otherwise the fixed
        /// name list in DoesFieldRequireConversionForLocalDB decides. When nothing matches, the
        /// method returns false and the caller's enum value is left as passed in. Field names need
        /// at least three characters because of the Substring(0, 3) prefix tests.
        /// </summary>
        public static bool DoesPortalFieldExistsInLocalDB(string strTableName, string strFieldName, ref PortalFieldExistsInLocalDB lngenmPortalFieldExistsInLocalDB)
        {
            bool returnValue = false;
            // Only DoesFieldExistInTable is used, once for the field itself and at most once more
            // for a "dbl" counterpart.
            clsDynamicSQL objclsDynamicSQL = new clsDynamicSQL();

            try
            {
                //if field exists in the LDB
                if (objclsDynamicSQL.DoesFieldExistInTable(strTableName, strFieldName))
                {
                    // An existing column with a non-date name needs no conversion, so the value
                    // can be written under the same name.
                    returnValue = true;
                    lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.TRUE;

                    //Validate if this is a datetime field
                    if (strFieldName.Substring(0, 3) == "dtm")
                    {
                        // A "dtm" column that exists is still flagged, because
                        // GetLocalDBFieldNameAndValue reformats date values before they are
                        // written; this overwrites the TRUE set just above.
                        lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.REQUIRES_CONVERSION;
                        returnValue = true;
                    }
                }
                else
                {

                    //if field name is a decimal field
                    if (strFieldName.Substring(0, 3) == "dec")
                    {
                        //Check for corresponding double field
                        if (objclsDynamicSQL.DoesFieldExistInTable(strTableName, "dbl" + strFieldName.Substring(3)))
                        {
                            // Example: "decGrossPay" is missing but "dblGrossPay" exists, which
                            // gives REQUIRES_CONVERSION; GetLocalDBFieldNameAndValue later renames
                            // the field to that "dbl" column.
                            returnValue = true;
                            lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.REQUIRES_CONVERSION;
                        }
                        else
                        {
                            // A "dec" field with no "dbl" twin still returns true, but with FALSE
                            // in the enum, so callers must read the enum rather than the bool to
                            // learn that the field is absent.
                            lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.FALSE;
                            returnValue = true;
                        }
                    }
                    else
                    {
                        // A field missing from the table can still map to a differently named
                        // local column, such as an enum number stored locally as a lookup key; the
                        // name list decides this.
                        if (DoesFieldRequireConversionForLocalDB(strTableName, strFieldName))
                        {
                            returnValue = true;
                            lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.REQUIRES_CONVERSION;
                        }


                    }
                }
            }
            catch (System.Exception)
            {
                // The bare throw keeps the original stack trace; nothing is logged or swallowed
                // here.
                throw;
            }
            // False only when the field is absent, has no "dec" prefix, and is not in the
            // conversion list.
            return returnValue;
        }

        /// <summary>
        /// A pure name check with no database access. It returns true for the enum fields, the
        /// portal foreign keys and the text fields whose local column holds a lookup key.
        /// Comparisons are ordinal and case-sensitive, so "strtitle" returns false.
        /// </summary>
        public static bool DoesFieldRequireConversionForLocalDB(string strTableName, string strFieldName)
        {
            bool returnValue = false;
            try
            {
                // Enum-valued portal fields whose local column stores a lookup table key rather
                // than the enum number.
                if (strFieldName == "lngenmPayrollStatus" || strFieldName == "lngenmPaymentMethod" || strFieldName == "lngenmPayFrequency"
                    || strFieldName == "lngenmPaymentType")
                {
                    returnValue = true;
                }
                else if (strFieldName == "lngWFKPensionFund" || strFieldName == "lngWFKAEGroup" || strFieldName == "lngWFKPaymentSource"
                    || strFieldName == "lngWFKAdditionDeduction" || strFieldName == "lngWFKLUAEO" || strFieldName == "lngWFKBeneficiary"
                    || strFieldName == "lngWFKDivision" || strFieldName == "lngWFKDepartment" || strFieldName == "lngWFKLocation")
                {
                    // Portal foreign keys (WFK) carry portal-side ids; the converters swap them
                    // for the local primary key of the matching row.
                    returnValue = true;
                }
                else if (strFieldName == "strTaxDistrict" || strFieldName =="strNICode" || strFieldName=="strTitle" || strFieldName == "lngWFKAdditionDeduction" || strFieldName == "lngWFKLUAEO" || strFieldName == "lngWFKBeneficiary"
                    || strFieldName == "lngWFKDivision" || strFieldName == "lngWFKDepartment" || strFieldName == "lngWFKLocation")
                {
                    // Text fields that GetLocalDBFieldNameAndValueForUpdate resolves by name to a
                    // lookup key.
                    returnValue = true;
                }
            }
            catch (System.Exception)
            {
                throw;
            }
            return returnValue;
        }
        /// <summary>
        /// Converts one changed portal field into its local column name and value, writing results
        /// only through the ref outputs. It returns true when a rename or key swap succeeded. When
        /// a lookup fails, the outputs keep whatever the caller put in them, so a caller that seeds
        /// them with the inputs gets the inputs back. The old value is touched only for dates; key
        /// lookups convert the new value alone. Non-numeric input to a key or enum branch makes
        /// int.Parse throw FormatException, which is rethrown.
        /// </summary>
        public static bool GetLocalDBFieldNameAndValue(string strFieldName, string strNewValue, string strOldValue, ref string strReturnedFieldName, ref string strReturnedNewValue, ref string strReturnedOldValue)
        {
            bool returnValue = false;

            // One lookup object and one typed table are created up front for every possible
            // branch, although each call uses at most one pair.
            clsLUPayrollStatus objclsLUPayrollStatus = new clsLUPayrollStatus();
            clsLUPaymentMethod objclsLUPaymentMethod = new clsLUPaymentMethod();
            clsLUPayFrequency objclsLUPayFrequency = new clsLUPayFrequency();
            clsDivision objclsDivision = new clsDivision();
            clsDepartment objclsDepartment = new clsDepartment();
            clsLocation objclsLocation = new clsLocation();
            clsPensionFund objclsPensionFund = new clsPensionFund();
            clsAEGroup objclsAEGroup = new clsAEGroup();
            clsPaymentSource objclsPaymentSource = new clsPaymentSource();
            clsAdditionDeduction objclsAdditionDeduction = new clsAdditionDeduction();
            clsLUAEO objclsLUAEO = new clsLUAEO();
            clsBeneficiary objclsBeneficiary = new clsBeneficiary();
            dstDivision.tblDivisionDataTable tblDivisionDataTable = new dstDivision.tblDivisionDataTable();
            dstDepartment.tblDepartmentDataTable tblDepartmentDataTable = new dstDepartment.tblDepartmentDataTable();
            dstLocation.tblLocationDataTable tblLocationDataTable = new dstLocation.tblLocationDataTable();
            dstPensionFund.tblPensionFundDataTable tblPensionFundDataTable = new dstPensionFund.tblPensionFundDataTable();
            dstPaymentSource.tblPaymentSourceDataTable tblPaymentSourceDataTable = new dstPaymentSource.tblPaymentSourceDataTable();
            dstAdditionDeduction.tblAdditionDeductionDataTable tblAdditionDeductionDataTable = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAEGroup.tblAEGroupDataTable tblAEGroupDataTable = new dstAEGroup.tblAEGroupDataTable();
            dstLUAEO.tblLUAEODataTable tblLUAEODataTable = new dstLUAEO.tblLUAEODataTable();
            dstBeneficiary.tblBeneficiaryDataTable tblBeneficiaryDataTable = new dstBeneficiary.tblBeneficiaryDataTable();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable tblLUPayrollStatusDataTable = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable tblLUPaymentMethodDataTable = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();

            // Receives the key from GetPKFromEnum in the pay-frequency branch and stays 0
            // otherwise.
            int intPKValue = 0;
            try
            {
                //Based on the name of the field
                //Convert if requires conversion
                if (strFieldName.Substring(0, 3) == "dtm")
                {
                    // Both values are parsed independently and rewritten with ToShortDateString,
                    // so the output follows the current culture's short date pattern (day-first or
                    // month-first). A value that does not parse leaves its output untouched. The
                    // field name is not changed, and the method returns false on this path.
                    DateTime dtmNewDate;
                    if (DateTime.TryParse(strNewValue, out dtmNewDate))
                    {
                        strReturnedNewValue = dtmNewDate.ToShortDateString();
                    }
                    if (DateTime.TryParse(strOldValue, out dtmNewDate))
                    {
                        strReturnedOldValue = dtmNewDate.ToShortDateString();
                    }
                }
                else if (strFieldName == "lngenmPayrollStatus")
                {
                    // The portal sends the enum number, and GetRowsByEnumlngenm finds the lookup
                    // row holding it. The first row's primary key becomes the new value under the
                    // lngFK column name; for example, enum 2 whose lookup row has key 7 yields
                    // ("lngFKLUPayrollStatus", "7").
                    if (objclsLUPayrollStatus.GetRowsByEnumlngenm(int.Parse(strNewValue), ref tblLUPayrollStatusDataTable))
                    {
                        strReturnedNewValue = tblLUPayrollStatusDataTable[0].lngPKLUPayrollStatus.ToString();
                        strReturnedFieldName = "lngFKLUPayrollStatus";
                        returnValue = true;
                    }
                }
                else if (strFieldName == "lngenmPaymentMethod")
                {
                    // Payment method follows the same enum-to-lookup-key pattern and maps to
                    // lngFKLUPaymentMethod.
                    if (objclsLUPaymentMethod.GetRowsByEnumlngenm(int.Parse(strNewValue), ref tblLUPaymentMethodDataTable))
                    {
                        strReturnedNewValue = tblLUPaymentMethodDataTable[0].lngPKLUPaymentMethod.ToString();
                        strReturnedFieldName = "lngFKLUPaymentMethod";
                        returnValue = true;
                    }
                }
                else if (strFieldName == "lngenmPayFrequency")
                {
                    // Pay frequency uses a different lookup that casts the number to the
                    // PayFrequency enum and returns the key through intPKValue rather than through
                    // a table.
                    if (objclsLUPayFrequency.GetPKFromEnum(ref intPKValue, (SharedEnums.PayFrequency)int.Parse(strNewValue)))
                    {
                        strReturnedNewValue = intPKValue.ToString();
                        strReturnedFieldName = "lngFKLUPayFrequency";
                        returnValue = true;
                    }
                }
                else if (strFieldName == "lngWFKDivision")
                {
                    // Each WFK branch follows one pattern: fetch the rows whose portal id matches,
                    // and only if a row came back, take the first row's local key and rename
                    // lngWFKX to lngFKX. Example: lngWFKDivision "15" matching local division 3
                    // gives ("lngFKDivision", "3").
                    if (objclsDivision.GetRowsByWPKDivision(int.Parse(strNewValue), ref tblDivisionDataTable))
                    {
                        // Because of this count check, a fetch that reports success with an empty
                        // table still leaves the outputs untouched and returns false.
                        if (tblDivisionDataTable.Rows.Count > 0)
                        {
                            strReturnedNewValue = tblDivisionDataTable[0].lngPKDivision.ToString();
                            strReturnedFieldName = "lngFKDivision";
                            returnValue = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKDepartment")
                {
                    if (objclsDepartment.GetRowsByWPKDepartment(int.Parse(strNewValue), ref tblDepartmentDataTable))
                    {
                        if (tblDepartmentDataTable.Rows.Count > 0)
                        {
                            strReturnedNewValue = tblDepartmentDataTable[0].lngPKDepartment.ToString();
                            strReturnedFieldName = "lngFKDepartment";
                            returnValue = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKLocation")
                {
                    if (objclsLocation.GetRowsByWPKLocation(int.Parse(strNewValue), ref tblLocationDataTable))
                    {
                        if (tblLocationDataTable.Rows.Count > 0)
                        {
                            strReturnedNewValue = tblLocationDataTable[0].lngPKLocation.ToString();
                            strReturnedFieldName = "lngFKLocation";
                            returnValue = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKPensionFund")
                {
                    // Pension fund, AE group, payment source, addition/deduction and beneficiary
                    // repeat the division pattern, each against its own table and lngFK column.
                    if (objclsPensionFund.GetRowsByWPKPensionFund(int.Parse(strNewValue), ref tblPensionFundDataTable))
                    {
                        if (tblPensionFundDataTable.Rows.Count > 0)
                        {
                            strReturnedNewValue = tblPensionFundDataTable[0].lngPKPensionFund.ToString();
                            strReturnedFieldName = "lngFKPensionFund";
                            returnValue = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKAEGroup")
                {
                    if (objclsAEGroup.GetRowsByWPKAEGroup(int.Parse(strNewValue), ref tblAEGroupDataTable))
                    {
                        if (tblAEGroupDataTable.Rows.Count > 0)
                        {
                            strReturnedNewValue = tblAEGroupDataTable[0].lngPKAEGroup.ToString();
                            strReturnedFieldName = "lngFKAEGroup";
                            returnValue = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKPaymentSource")
                {
                    if (objclsPaymentSource.GetRowsByWPKPaymentSource(int.Parse(strNewValue), ref tblPaymentSourceDataTable))
                    {
                        if (tblPaymentSourceDataTable.Rows.Count > 0)
                        {
                            strReturnedNewValue = tblPaymentSourceDataTable[0].lngPKPaymentSource.ToString();
                            strReturnedFieldName = "lngFKPaymentSource";
                            returnValue = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKAdditionDeduction")
                {
                    if (objclsAdditionDeduction.GetRowsByWPKAdditionDeduction(int.Parse(strNewValue), ref tblAdditionDeductionDataTable))
                    {
                        if (tblAdditionDeductionDataTable.Rows.Count > 0)
                        {
                            strReturnedNewValue = tblAdditionDeductionDataTable[0].lngPKAdditionDeduction.ToString();
                            strReturnedFieldName = "lngFKAdditionDeduction";
                            returnValue = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKBeneficiary")
                {
                    if (objclsBeneficiary.GetRowsByWPKBeneficiary(int.Parse(strNewValue), ref tblBeneficiaryDataTable))
                    {
                        if (tblBeneficiaryDataTable.Rows.Count > 0)
                        {
                            strReturnedNewValue = tblBeneficiaryDataTable[0].lngPKBeneficiary.ToString();
                            strReturnedFieldName = "lngFKBeneficiary";
                            returnValue = true;
                        }
                    }
                }
                else if (strFieldName.Substring(0, 3) == "dec")
                {
                    // Decimal portal fields map to the "dbl" column with the same suffix, so
                    // "decRate" becomes "dblRate". Only the name changes; strReturnedNewValue is
                    // not assigned, so the caller's seed value passes through.
                    strReturnedFieldName = "dbl" + strFieldName.Substring(3);
                    returnValue = true;
                }
                else if (strFieldName.Substring(0, 3) == "dtm")
                {
                    if (clsDate.IsDateTime(strReturnedNewValue))
                    {
                        strReturnedNewValue = Convert.ToDateTime(strReturnedNewValue).ToString("dd/MM/yyyy");
                        returnValue = true;
                    }
                }
            }
            catch (System.Exception)
            {

                throw;
            }
            // False when no branch matched, the lookup found nothing, or the field was a date.
            return returnValue;
        }


        /// <summary>
        /// Prepares a field for a local update by turning text values into lookup keys and boolean
        /// text into bits, editing the ref name and value in place. It has no return value, so a
        /// failed lookup simply leaves both refs as they were. The only branch that can write to
        /// the database is the tax district insert, which passes rlsBLLMessage to SaveRow.
        /// </summary>
        public static void GetLocalDBFieldNameAndValueForUpdate(ref string strFieldName, ref string strNewValue, ref List<clsBLLMessage> rlsBLLMessage)
        {
            clsLUTitle objclsLUTitle = new clsLUTitle();
            clsLUNICode objclsLUNICode = new clsLUNICode();
            clsTaxDistrict objclsTaxDistrict = new clsTaxDistrict();
            dstLUTitle.tblLUTitleDataTable tbllUTitleDataTable = new dstLUTitle.tblLUTitleDataTable();
            dstLUNICode.tblLUNICodeDataTable tblLUNICodeDataTable = new dstLUNICode.tblLUNICodeDataTable();
            dstTaxDistrict.tblTaxDistrictDataTable tblTaxDistrictDataTable = new dstTaxDistrict.tblTaxDistrictDataTable();
            // Each lookup has its own out variable. insertedrow receives what SaveRow reports for
            // a new tax district, and that value becomes the new field value.
            int intPKValue = 0;
            int intPKValue2 = 0;
            int intPKValue3 = 0;
            int insertedrow = 0;
            try
            {
                //Based on the name of the field
                //Convert if requires conversion
                if (strFieldName == "strTitle")
                {
                    // Title text is looked up by name; on a match the field becomes lngFKLUTitle
                    // holding the key found.
                    if (objclsLUTitle.GetPKFromTitleName(ref tbllUTitleDataTable, strNewValue, ref intPKValue))
                    {
                        strNewValue = intPKValue.ToString();
                        strFieldName = "lngFKLUTitle";
                    }

                }
                else if (strFieldName == "strNICode")
                {
                    // NI code text is resolved the same way, becoming lngFKLUNICode on a match.
                    if (objclsLUNICode.GetPKFromNICodeName(ref tblLUNICodeDataTable, strNewValue, ref intPKValue2))
                    {
                        strNewValue = intPKValue2.ToString();
                        strFieldName = "lngFKLUNICode";
                    }
                }
                else if (strFieldName.Substring(0, 3) == "bln")
                {
                    // Boolean text is matched exactly: "True" becomes "1" and "False" becomes "0".
                    // Any other spelling, such as "true", passes through unchanged, and the field
                    // name stays as it is.
                    if (strNewValue == "True")
                    {
                        strNewValue = "1";
                    }
                    else if (strNewValue == "False")
                    {
                        strNewValue = "0";
                    }
                }
                else if (strFieldName == "strTaxDistrict")
                {
                    // An existing tax district row with this text wins: its key replaces the value
                    // and the field is renamed to lngFKTaxDistrict.
                    if ((objclsTaxDistrict).GetTaxDistrictWherestrTaxDistrictEqualsRows(strNewValue, ref tblTaxDistrictDataTable))
                    {
                        strNewValue = tblTaxDistrictDataTable[0].lngPKTaxDistrict.ToString();
                        strFieldName = "lngFKTaxDistrict";
                    }
                    else
                    {
                        // When no row matches, a new district is created only if the text parses
                        // as an integer. For example, "475" is saved as a new row, while "ABC"
                        // leaves the field and value unchanged.
                        if(int.TryParse(strNewValue,out intPKValue3))
                        {
                            // NewRow on the typed table gives an empty row with that table's
                            // schema; only strTaxDistrict is filled before SaveRow receives it.
                            dstTaxDistrict.tblTaxDistrictRow rowNewTaxDistrict = (dstTaxDistrict.tblTaxDistrictRow)tblTaxDistrictDataTable.NewRow();

                            rowNewTaxDistrict.strTaxDistrict = strNewValue;

                            // Only a successful save renames the field; otherwise the raw text
                            // stays as the value under strTaxDistrict.
                            if (objclsTaxDistrict.SaveRow(rowNewTaxDistrict,ref insertedrow, ref rlsBLLMessage))
                            {
                                strNewValue = insertedrow.ToString();
                                strFieldName = "lngFKTaxDistrict";
                            }
                        }
                    }
                }
            }
            catch (Exception)
            {

                throw;
            }
        }
        /// <summary>
        /// Used for special cases where the field names for the portal are different to Local DB
        /// </summary>
        public static bool GetLocalDBFieldNameAndValueForSpecialCases(ref string strFieldName, ref string strNewValue)
        {
            clsLUAEO objclsLUAEO = new clsLUAEO();
            dstLUAEO.tblLUAEODataTable tbllUAEODataTable = new dstLUAEO.tblLUAEODataTable();
            bool returnValue = false;

            try
            {
                // Only lngenmAEO is handled here. The enum number is matched through
                // GetRowsByEnumAEO and, when a row is found, the field becomes lngFKLUAEO holding
                // that row's key. Any other field name returns false with both refs unchanged.
                if (strFieldName == "lngenmAEO")
                {
                    if ((objclsLUAEO).GetRowsByEnumAEO(int.Parse(strNewValue), ref tbllUAEODataTable))
                    {
                        if (tbllUAEODataTable.Rows.Count > 0)
                        {
                            strNewValue = tbllUAEODataTable[0].lngPKLUAEO.ToString();
                            strFieldName = "lngFKLUAEO";
                            returnValue = true;
                        }
                    }
                }
            }
            catch (System.Exception)
            {

                throw;
            }
            return returnValue;
        }



        /// <summary>
        /// Turns a local column value into display text. Foreign keys become the related row's name
        /// or description, and enum numbers become their constant text through the payroll or
        /// auto-enrolment conversion classes. The input is returned unchanged when the field name
        /// is not listed or the lookup finds no row. Every listed case starts with int.Parse, so
        /// the value must be numeric for those names.
        /// </summary>
        public static string GetUserFriendlyFieldValue(string strFieldName, string strFieldValue)
        {
            // Defaulting to the input means unknown fields and failed lookups fall through as the
            // raw value; for example, ("strSurname", "Smith") returns "Smith".
            string returnValue = strFieldValue;

            clsLUPayrollStatus objclsLUPayrollStatus = new clsLUPayrollStatus();
            clsLUPaymentMethod objclsLUPaymentMethod = new clsLUPaymentMethod();
            clsLUPayFrequency objclsLUPayFrequency = new clsLUPayFrequency();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable tblLUPayrollStatusDataTable = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable tblLUPaymentMethodDataTable = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();
            dstLUPayFrequency.tblLUPayFrequencyDataTable tblLUPayFrequencyDataTable = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsCompany objclsCompany = new clsCompany();
            clsDepartment objclsDepartment = new clsDepartment();
            clsDivision objclsDivision = new clsDivision();
            clsLocation objclsLocation = new clsLocation();
            clsPensionFund objclsPensionFund = new clsPensionFund();
            clsEmployee objclsEmployee = new clsEmployee();
            clsAEGroup objclsAEGroup = new clsAEGroup();
            clsAdditionDeduction objclsAdditionDeduction = new clsAdditionDeduction();
            clsPaymentSource objclsPaymentSource = new clsPaymentSource();
            clsLUAEO objclsLUAEO = new clsLUAEO();
            clsBeneficiary objclsBeneficiary = new clsBeneficiary();
            dstBeneficiary.tblBeneficiaryDataTable tblBeneficiaryDataTable = new dstBeneficiary.tblBeneficiaryDataTable();
            dstLUAEO.tblLUAEODataTable tblLUAEODataTable = new dstLUAEO.tblLUAEODataTable();
            dstPaymentSource.tblPaymentSourceDataTable tblPaymentSourceDataTable = new dstPaymentSource.tblPaymentSourceDataTable();
            dstAdditionDeduction.tblAdditionDeductionDataTable tblAdditionDeductionDataTable = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAEGroup.tblAEGroupDataTable tblAEGroupDataTable = new dstAEGroup.tblAEGroupDataTable();
            dstEmployee.tblEmployeeDataTable tblEmployeeDataTable = new dstEmployee.tblEmployeeDataTable();
            dstPensionFund.tblPensionFundDataTable tblPensionFundDataTable = new dstPensionFund.tblPensionFundDataTable();
            dstLocation.tblLocationDataTable tblLocationDataTable = new dstLocation.tblLocationDataTable();
            dstDivision.tblDivisionDataTable tblDivisionDataTable = new dstDivision.tblDivisionDataTable();
            dstDepartment.tblDepartmentDataTable tblDepartmentDataTable = new dstDepartment.tblDepartmentDataTable();
            dstCompany.tblCompanyDataTable tblCompanyDataTable = new dstCompany.tblCompanyDataTable();
            
            try
            {
                // Matching on the local column name is exact and case-sensitive, so the lowercase
                // "lngpaystatus" case matches only that spelling.
                switch (strFieldName)
                {
                    case "lngFKCompany":

                        //Check if Company exist
                        if (objclsCompany.GetCompanyRow(int.Parse(strFieldValue), ref tblCompanyDataTable))
                        {
                            // The row count check stops an id with no matching company from
                            // reaching the indexer; the department, division, location, pension
                            // fund, employee and AE-related cases repeat it.
                            if (tblCompanyDataTable.Rows.Count > 0)
                            {
                                returnValue = tblCompanyDataTable[0].strCompanyName.ToString();
                            }
                        }

                        break;

                    case "lngFKDepartment":

                        //Check if Department exist
                        if (objclsDepartment.GetDepartmentRow(int.Parse(strFieldValue), ref tblDepartmentDataTable))
                        {
                            if (tblDepartmentDataTable.Rows.Count > 0)
                            {
                                returnValue = tblDepartmentDataTable[0].strDepartmentName.ToString();
                            }
                        }

                        break;
                    case "lngFKDivision":

                        //Check if Division exist
                        if (objclsDivision.GetDivisionRow(int.Parse(strFieldValue), ref tblDivisionDataTable))
                        {
                            if (tblDivisionDataTable.Rows.Count > 0)
                            {
                                returnValue = tblDivisionDataTable[0].strDivisionName.ToString();
                            }
                        }

                        break;
                    case "lngFKLocation":

                        //Check if Location exist
                        if (objclsLocation.GetLocationRow(int.Parse(strFieldValue), ref tblLocationDataTable))
                        {
                            if (tblLocationDataTable.Rows.Count > 0)
                            {
                                returnValue = tblLocationDataTable[0].strLocationName.ToString();
                            }
                        }

                        break;

                    case "lngFKPensionFund":

                        //Check if PensionFund exist
                        if (objclsPensionFund.GetPensionFundRow(int.Parse(strFieldValue), ref tblPensionFundDataTable))
                        {
                            if (tblPensionFundDataTable.Rows.Count > 0)
                            {
                                returnValue = tblPensionFundDataTable[0].strPensionFundName.ToString();
                            }
                        }

                        break;

                    case "lngFKEmployee":

                        //Check if employee exist
                        if (objclsEmployee.GetEmployeeRow(int.Parse(strFieldValue), ref tblEmployeeDataTable))
                        {
                            if (tblEmployeeDataTable.Rows.Count > 0)
                            {
                                // Employees display as surname and forenames joined by a comma
                                // with no space, for example "Jones,Ann".
                                returnValue = tblEmployeeDataTable[0].strSurname + "," + tblEmployeeDataTable[0].strForenames;

                            }
                        }

                        break;
                    case "lngFKAEGroup":

                        //Check if lngFKAEGroup exist
                        if (objclsAEGroup.GetAEGroupRow(int.Parse(strFieldValue), ref tblAEGroupDataTable))
                        {
                            if (tblAEGroupDataTable.Rows.Count > 0)
                            {
                                returnValue = tblAEGroupDataTable[0].strAEGroup;

                            }
                        }

                        break;
                    case "lngFKPaymentSource":

                        //Check if lngFKPaymentSource exist
                        if (objclsPaymentSource.GetPaymentSourceRow(int.Parse(strFieldValue), ref tblPaymentSourceDataTable))
                        {
                            if (tblPaymentSourceDataTable.Rows.Count > 0)
                            {
                                returnValue = tblPaymentSourceDataTable[0].strPaymentSource;

                            }
                        }

                        break;
                    case "lngFKAdditionDeduction":

                        //Check if lngFKAdditionDeduction exist
                        if (objclsAdditionDeduction.GetAdditionDeductionRow(int.Parse(strFieldValue), ref tblAdditionDeductionDataTable))
                        {
                            if (tblAdditionDeductionDataTable.Rows.Count > 0)
                            {
                                returnValue = tblAdditionDeductionDataTable[0].strDescription;

                            }
                        }

                        break;
                    case "lngFKLUAEO":


                        //Check if lngFKLUAEO exist
                        if (objclsLUAEO.GetLUAEORow(int.Parse(strFieldValue), ref tblLUAEODataTable))
                        {
                            if (tblLUAEODataTable.Rows.Count > 0)
                            {
                                returnValue = tblLUAEODataTable[0].strDescription;

                            }
                        }

                        break;
                    case "lngFKBeneficiary":

                        //Check if lngFKBeneficiary exist
                        if (objclsBeneficiary.GetBeneficiaryRow(int.Parse(strFieldValue), ref tblBeneficiaryDataTable))
                        {
                            if (tblBeneficiaryDataTable.Rows.Count > 0)
                            {
                                returnValue = tblBeneficiaryDataTable[0].strBeneficiary;

                            }
                        }

                        break;
                    case "lngFKLUPayrollStatus":


                        // The three lookup-table cases take the first row as soon as the fetch
                        // reports success.
                        if (objclsLUPayrollStatus.GetLUPayrollStatusRow(int.Parse(strFieldValue), ref tblLUPayrollStatusDataTable))
                        {
                            returnValue = tblLUPayrollStatusDataTable[0].strPayrollStatus;
                        }
                        break;

                    case "lngFKLUPaymentMethod":

                        if (objclsLUPaymentMethod.GetLUPaymentMethodRow(int.Parse(strFieldValue), ref tblLUPaymentMethodDataTable))
                        {
                            returnValue = tblLUPaymentMethodDataTable[0].strPaymentMethod;
                        }
                        break;

                    case "lngFKLUPayFrequency":

                        if (objclsLUPayFrequency.GetLUPayFrequencyRow(int.Parse(strFieldValue), ref tblLUPayFrequencyDataTable))
                        {
                            returnValue = tblLUPayFrequencyDataTable[0].strPayFrequency;
                        }
                        break;

                    case "lngGender":
                        // Gender uses an instance method that writes the text into returnValue by
                        // reference, unlike the static converters below, which return it.
                        new PayrollEnums().GetGenderFromEnum(int.Parse(strFieldValue), ref returnValue);
                        break;
                    case "lngMaritalStatus":
                        // The remaining cases cast the number to the matching enum and ask the
                        // conversion class for its constant text. A number outside the enum's
                        // named values is still cast, and the text then depends on that class.
                        returnValue = PayrollEnums.GetMaritalStatusConstantFromEnum((SharedEnums.MaritalStatus)int.Parse(strFieldValue));
                        break;
                    case "lngenmPaymentType":
                        returnValue = PayrollEnums.GetCHAPSPaymentTypeConstantFromEnum((SharedEnums.CHAPSPaymentType)int.Parse(strFieldValue));
                        break;
                    case "lngTaxTreatment":
                        returnValue = PayrollEnums.GetTaxTreatmentConstantFromEnum((SharedEnums.TaxTreatment)int.Parse(strFieldValue));
                        break;
                    case "lngBusinessType":
                        returnValue = PayrollEnums.GetBusinessTypeConstantFromEnum((SharedEnums.BusinessType)int.Parse(strFieldValue));
                        break;
                    case "lngOptIn":
                        // Opt-in status, PRP definition and AE pension type use the auto-enrolment
                        // conversion class rather than the payroll one.
                        returnValue = AutoEnrolmentEnums.GetOptInStatusConstantFromEnum((DraleRix.AutoEnrolment.Enums.OptInStatus)int.Parse(strFieldValue));
                        break;
                    case "lngSSPBasicAdj":
                        returnValue = PayrollEnums.GetBasicAdjustmentConstantFromEnum((SharedEnums.BasicAdjustment)int.Parse(strFieldValue));
                        break;
                    case "lngpaystatus":
                        returnValue = PayrollEnums.GetPayStatusConstantFromEnum((SharedEnums.PayStatus)int.Parse(strFieldValue));
                        break;
                    case "lngenmPRPDefinition":
                        returnValue = AutoEnrolmentEnums.GetPRPDefinitionConstantFromEnum((DraleRix.AutoEnrolment.Enums.PRPDefinition)int.Parse(strFieldValue));
                        break;
                    case "lngAEPensionType":
                        returnValue = AutoEnrolmentEnums.GetAEPensionTypeConstantFromEnum((DraleRix.AutoEnrolment.Enums.AEPensionType)int.Parse(strFieldValue));
                        break;
                }



            }
            catch (System.Exception)
            {

                throw;
            }
            return returnValue;
        }
        #endregion

        #region "Conversion"
        /// <param name="vblnInsert">False if the method should exclude all Read-Only Portal WPK fields, or True if they're to be included</param>
        public static IList PopulateObjectListFromDataTable(DataTable dt, Type typ, bool vblnInsert)
        {
            // Builds a List of the runtime type typ, creating one instance per row through its
            // public parameterless constructor and copying each column into the public property of
            // the same name. A property is filled only when GetExcludePropertyState returns true
            // for it and the table has that column; any other property keeps its default value. An
            // empty table gives an empty list.
            try
            {
                PropertyInfo[] propertyInfoArray;
                // MakeGenericType closes the open List<> over typ at run time, so the caller gets
                // a typed list behind the non-generic IList; for example, typ of Employee gives a
                // List<Employee>.
                Type genlistType = typeof(List<>);
                // Parameterise the generic list with the requested type
                Type mylistType = genlistType.MakeGenericType(typ);
                //  Create an instance of the typed list which we can now use:
                IList myTypedList = (IList)Activator.CreateInstance(mylistType);
                //store the properties
                propertyInfoArray = typ.GetProperties();

                // The properties are read once, before the row loop, and reused for every row.
                foreach (DataRow row in dt.Rows)
                {

                    // Each row gets a fresh instance, so items in the list share no state.
                    var customItem1 = Activator.CreateInstance(typ);

                   

                    foreach (PropertyInfo objProperty in propertyInfoArray)
                    {
                        
                         // A true result means the property is filled; for example, lngenmRowState
                         // returns false and is never copied.
                         if (GetExcludePropertyState(objProperty.Name, vblnInsert))
                         {
                            // Because of this Contains check, a property with no matching column
                            // is skipped here; the two single-object methods below read the column
                            // without this check.
                            if (dt.Columns.Contains(objProperty.Name))
                            {
                                // convert a long to an integer in the code
                                if (dt.Columns[objProperty.Name].DataType == typeof(long) && customItem1.GetType().GetProperty(objProperty.Name).PropertyType == typeof(int))
                                {
                                    // A long column feeding an int property is narrowed with
                                    // Convert.ToInt32, which throws OverflowException outside the
                                    // Int32 range, for example at 3000000000. Without this step,
                                    // SetValue would reject the boxed long.
                                    int testInteger = Convert.ToInt32(row[objProperty.Name]);
                                    customItem1.GetType().GetProperty(objProperty.Name).SetValue(customItem1, testInteger, null);
                                }
                                else
                                {
                                    // Any other column is assigned as is, so the column type must
                                    // already suit the property type; a null cell arrives as
                                    // DBNull.Value.
                                    customItem1.GetType().GetProperty(objProperty.Name).SetValue(customItem1, row[objProperty.Name], null);
                                }

                            }
                         }
                    }

                    myTypedList.Add(customItem1);

                }


                // The list contains one item per row, in the table's row order.
                return myTypedList;
            }
            catch (Exception ex)
            {

                throw ex;
            }
        }

        /// <param name="dr">The datarow being converted into an object</param>
        /// <param name="typ">The type of the object to return</param>
        /// <param name="vblnInsert">False if the method should exclude all Read-Only Portal WPK fields, or True if they're to be included</param>
        public static object PopulateObjectFromDataRow(DataRow dr, Type typ, bool vblnInsert)
        {
            // Applies the same copying rules as the list version to a single DataRow. Every
            // property that GetExcludePropertyState keeps must have a column in dr.Table, because
            // that column's DataType is read directly.
            try
            {
                PropertyInfo[] propertyInfoArray;

                var customItem1 = Activator.CreateInstance(typ);
                //store the properties
                propertyInfoArray = typ.GetProperties();

                foreach (PropertyInfo objProperty in propertyInfoArray)
                {
                    if (GetExcludePropertyState(objProperty.Name, vblnInsert))
                         {
                         
                        // convert a long to an integer in the code
                        if (dr.Table.Columns[objProperty.Name].DataType == typeof(long) && customItem1.GetType().GetProperty(objProperty.Name).PropertyType == typeof(int))
                        {
                            // Uses the same long-to-int narrowing as
                            // PopulateObjectListFromDataTable.
                            int testInteger = Convert.ToInt32(dr[objProperty.Name]);
                            customItem1.GetType().GetProperty(objProperty.Name).SetValue(customItem1, testInteger, null);
                        }
                        else
                        {
                            // Any other column value is assigned unconverted, including
                            // DBNull.Value.
                            customItem1.GetType().GetProperty(objProperty.Name).SetValue(customItem1, dr[objProperty.Name], null);
                        }
                        

                        
                    }
                }

                return customItem1;
            }
            catch (Exception ex)
            {

                throw ex;
            }
        }

        /// <param name="vblnInsert">False if the method should exclude all Read-Only Portal WPK fields, or True if they're to be included</param>
        public static object PopulateObjectFromDataTable(DataTable dt, Type typ, bool vblnInsert)
        {
            // Fills one object from the first row of dt only, ignoring any later rows. The table
            // needs at least one row and a column for each kept property, since Rows[0] and
            // Columns[name] are read directly.
            try
            {
                PropertyInfo[] propertyInfoArray;

                var customItem1 = Activator.CreateInstance(typ);
                //store the properties
                propertyInfoArray = typ.GetProperties();

                foreach (PropertyInfo objProperty in propertyInfoArray)
                {
                    if (GetExcludePropertyState(objProperty.Name, vblnInsert))
                         {
                        // convert a long to an integer in the code
                        if (dt.Columns[objProperty.Name].DataType == typeof(long) && customItem1.GetType().GetProperty(objProperty.Name).PropertyType == typeof(int))
                         {
                            // Reads from Rows[0]; on an empty table this indexer throws
                            // IndexOutOfRangeException, which is rethrown.
                            int testInteger = Convert.ToInt32(dt.Rows[0][objProperty.Name]);
                            customItem1.GetType().GetProperty(objProperty.Name).SetValue(customItem1, testInteger, null);
                         }
                        else
                         {
                            customItem1.GetType().GetProperty(objProperty.Name).SetValue(customItem1, dt.Rows[0][objProperty.Name], null);
                         }

                        
                    } 
                }
                return customItem1;
            }
            catch (Exception ex)
            {

                throw ex;
            }
        }

        /// <summary>
        /// Determines whether or not to exclude a WPK field 
        /// </summary>
        /// <param name="vstrPropertyName">The name of the property/field</param>
        /// <param name="vblnInsert">False if the method should exclude all Read-Only Portal WPK fields, or True if they're to be included</param>
        internal static bool GetExcludePropertyState(string vstrPropertyName, bool vblnInsert)
        {
            // The result defaults to true, meaning "fill this property"; only the names in the
            // switches below turn it false. For example, "lngWFKRegistration" returns false and
            // "strSurname" returns true.
            bool returnValue = true;
            try
            {

                #region "Non-portable/Non-Insertable source system ObjectID"

                #region "Read-Only"
                // The registration id is kept out of every populated object.
                switch (vstrPropertyName)
                {
                    case "lngWFKRegistration":
                        returnValue = false;
                        break;

                }
                #endregion

                #region "Client-Side Artifacts"
                // Row-state tracking properties are never populated from a table either. The two
                // switches are independent, so adding a name to either one has the same effect.
                switch (vstrPropertyName)
                {
                    case "lngenmRowState":
                    case "lngenmRowSyncState":
                        returnValue = false;
                        break;
                }
                #endregion

                #endregion

            }
            catch (Exception ex)
            {
                throw ex;
            }
            // The result is the same for every call with the same property name.
            return returnValue;

        }
     
		#endregion
        #region "User Friendly COnversion"
        /// <param name="drEmployee">A reference to the new data row containing the equivalent Local DB values</param>
        public static void ConvertPortalEmployeeValuesToDataRow(Employee objEmployeeDeserialize, ref dstEmployee.tblEmployeeRow drEmployee)
        {
            // Fills a local employee row from a deserialized portal Employee: the primary key is
            // reset to 0 and each portal reference is translated to a local key. Any other column
            // of drEmployee is left as the caller set it.
            try
            {
                //Set other fields
                drEmployee.lngPKEmployee = 0;
                // Company, division, department and location go through the static PK-from-WPK
                // helpers on their classes.
                drEmployee.lngFKCompany = clsCompany.GetCompanyPKFromWPK(objEmployeeDeserialize.lngWFKCompany);
                drEmployee.lngFKDivision = clsDivision.GetDivisionPKFromWPK(objEmployeeDeserialize.lngWFKDivision);
                drEmployee.lngFKDepartment = clsDepartment.GetDepartmentPKFromWPK(objEmployeeDeserialize.lngWFKDepartment);
                drEmployee.lngFKLocation = clsLocation.GetLocationPKFromWPK(objEmployeeDeserialize.lngWFKLocation);
                // Title and NI code are resolved by name. When no lookup matches,
                // GetLocalDBFieldValueFromPortalField returns default(int), so the row gets 0.
                drEmployee.lngFKLUTitle = GetLocalDBFieldValueFromPortalField<int>("strTitle", (string)objEmployeeDeserialize.strTitle);
                drEmployee.lngFKLUNICode=GetLocalDBFieldValueFromPortalField<int>("strNICode",(string)(objEmployeeDeserialize.strNICode));

                // Pay frequency passes the string form of the portal value, which
                // GetLocalDBFieldValueFromPortalField reads with int.Parse, so that string must be
                // numeric.
                drEmployee.lngFKLUPayFrequency = GetLocalDBFieldValueFromPortalField<int>("lngenmPayFrequency", objEmployeeDeserialize.lngenmPayFrequency.ToString());
                
            }
            catch (Exception ex)
            {

                throw ex;
            }
        }





        /// <summary>
        /// A generic form of the portal-to-local lookup. It returns the local key for a title or NI
        /// code name, or for a payroll status, payment method or pay frequency enum number. It
        /// returns default(T) when the field is not one of these five or the lookup fails. T must
        /// be the exact boxed type of the key; for example, an int key requested as long throws
        /// InvalidCastException.
        /// </summary>
        public static T GetLocalDBFieldValueFromPortalField<T>(string strFieldName, string strValue)
        {
            clsLUTitle objclsLUTitle = new clsLUTitle();
            clsLUNICode objclsLUNICode = new clsLUNICode();
            clsLUPayrollStatus objclsLUPayrollStatus = new clsLUPayrollStatus();
            clsLUPaymentMethod objclsLUPaymentMethod = new clsLUPaymentMethod();
            clsLUPayFrequency objclsLUPayFrequency=new clsLUPayFrequency();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable tblLUPayrollStatusDataTable = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable tblLUPaymentMethodDataTable = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();
            dstLUTitle.tblLUTitleDataTable tbllUTitleDataTable = new dstLUTitle.tblLUTitleDataTable();
            dstLUNICode.tblLUNICodeDataTable tblLUNICodeDataTable=new dstLUNICode.tblLUNICodeDataTable();
            int intPKValue = 0;
            int intPKValue2 = 0;
            int intPKValue3 = 0;
           
            // As in the other converters, a non-numeric value for an enum field makes int.Parse
            // throw FormatException, which is rethrown.
            try
            {
                // Each branch returns as soon as its lookup succeeds, so at most one lookup runs
                // per call.
                if (strFieldName == "strTitle")
                {
                    if (objclsLUTitle.GetPKFromTitleName(ref tbllUTitleDataTable, strValue, ref intPKValue))
                     {
                        // Boxing to object first lets the compiler accept the conversion to an
                        // unconstrained T; the unboxing then checks the type at run time.
                        return (T)(object)intPKValue;
                     }

                }
                else if (strFieldName == "strNICode")
                {
                    // The NI code lookup mirrors the title lookup, returning its key through
                    // intPKValue2.
                    if (objclsLUNICode.GetPKFromNICodeName(ref tblLUNICodeDataTable, strValue, ref intPKValue2))
                    {
                        return (T)(object)intPKValue2;
                    }
                }
                else if (strFieldName == "lngenmPayrollStatus")
                {
                    // The enum branches take the first row's key as soon as the fetch reports
                    // success.
                    if (objclsLUPayrollStatus.GetRowsByEnumlngenm(int.Parse(strValue), ref tblLUPayrollStatusDataTable))
                    {
                        return (T)(object)tblLUPayrollStatusDataTable[0].lngPKLUPayrollStatus;
                    }
                }
                else if (strFieldName == "lngenmPaymentMethod")
                {
                    if (objclsLUPaymentMethod.GetRowsByEnumlngenm(int.Parse(strValue), ref tblLUPaymentMethodDataTable))
                    {
                        return (T)(object)tblLUPaymentMethodDataTable[0].lngPKLUPaymentMethod;
                    }
                }
                else if (strFieldName == "lngenmPayFrequency")
                {
                    if (objclsLUPayFrequency.GetPKFromEnum(ref intPKValue3,(SharedEnums.PayFrequency)int.Parse(strValue)))
                    {
                        return (T)(object)intPKValue3;
                    }

                }
            }
            catch (Exception)
            {

                throw;
            }
            // Reached for unknown field names and failed lookups; for T = int this is 0.
            return default(T);
        }
        
        #endregion

	}
}
