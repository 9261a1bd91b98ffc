/*
 * Translates field names and values between the portal's form and the local database. It decides
 * whether a portal field maps onto a local column. It rewrites portal keys, enum numbers,
 * dec-prefixed names and lookup text into local foreign keys, and turns stored local keys back
 * into readable text. DoesPortalFieldExistsInLocalDB classifies a field first and falls back on
 * the fixed list in DoesFieldRequireConversionForLocalDB, and the GetLocalDBFieldNameAndValue
 * methods then do the rewriting. A separate group fills objects from DataTable rows by reflection,
 * each consulting GetExcludePropertyState for properties never to copy. The class holds no fields,
 * and every method builds its own lookup objects and tables on each call.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Linq;
using System.Reflection;
using System.Data;

using BRASAVEL.Classes;

using GalneRen.Payroll.EnumConversion;
using GalneRen.Payroll.Enums;
using GalneRen.Portal.Enums;
using GalneRen.AutoEnrolment.EnumConversion;
using GalneRen.AutoEnrolment.Enums;
using GalneRen.Generic;

using DORVAVO.Datasets.Standard;
namespace BRASAVEL
{
    /// <summary>
    /// Holds only static methods and no fields, so it is used without creating an instance.
    /// </summary>
    public class clsConversion
    {
        #region Methods
        #region Determine Field information

        /// <summary>
        /// Answers through the ref enum how a portal field relates to strTableName. Exists means a
        /// matching column. RequiresConversion covers a matching dtm column, a dec field whose dbl
        /// twin exists, or a name on the fixed conversion list. NotPresent means a dec field with
        /// no twin. The bool is true in all of those cases, including NotPresent, so callers must
        /// read the enum to tell them apart. It is false only when the field is missing, is not dec
        /// and is not listed, and the ref value is then left as the caller passed it.
        /// </summary>
        public static bool DoesPortalFieldExistsInLocalDB(string strTableName, string strFieldName, ref PortalFieldExistsInLocalDB lngenmPortalFieldExistsInLocalDB)
        {
            bool blnReturn = false;
            clsDynamicSQL clsDynamicSQL = new clsDynamicSQL();
            try
            {
                //Step 1 See if the strFieldName as passed into this function exists within strTableName by using the DynamicSQL class DoesFieldExistInTable function
                if (clsDynamicSQL.DoesFieldExistInTable(strTableName, strFieldName))
                {
                    blnReturn = true;
                    lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.Exists; // so True as the field exists and we can proceed as normal
                    // A date column that exists is still reported as RequiresConversion,
                    // overriding the Exists set just above. GetLocalDBFieldNameAndValue is where
                    // dtm values get reformatted. The prefix test runs only after the column is
                    // found, and Substring throws for names shorter than three characters.
                    if (strFieldName.Substring(0, 3) == "dtm")
                    {
                        lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.RequiresConversion;
                        blnReturn = true;

                    }
                }
                //Step 2 : strFieldName does not exist in strTableName, but if it is a Decimal Value Field then there is a convertible Double field in the LocalDB
                //So first check to see if the incoming Field (strFieldName) is a Decimal Field by looking at the first 3 chars of the strFieldName
                else if (strFieldName.Substring(0, 3) == "dec")
                {
                    //if "dec" we have a Decimal field, use DynamicSQL clsDynamicSQL DoesFieldExistInTable function to look for a corresponding double field in LocalDB table
                    //Strip off the first 3 chars of the strFieldName and add "dbl" to the field name, then search the local db
                    if (clsDynamicSQL.DoesFieldExistInTable(strTableName, "dbl" + strFieldName.Substring(3)))
                    {
                        blnReturn = true;
                        lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.RequiresConversion;// as it has got "dbl" instead of "dec" the value needs converting
                    }
                    else
                    {
                        // The dec field has no local twin, yet the method still returns true, so
                        // only the NotPresent value marks it as absent.
                        lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.NotPresent;
                        blnReturn = true;
                    }
                }
                //This else clause is dependant upon the above steps
                else
                {
                    //Finally check to see if the strFieldName requires conversion, this checks to see if it is a lngenm, a lngWFK or Other Conversion required table field
                    if (DoesFieldRequireConversionForLocalDB(strTableName, strFieldName))
                    {
                        blnReturn = true;
                        lngenmPortalFieldExistsInLocalDB = PortalFieldExistsInLocalDB.RequiresConversion;

                    }
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Returns true when a field name is on a fixed list of names that the conversion methods
        /// rewrite. The list holds four lngenm names, nine lngWFK names and three lookup text
        /// names, plus seven tblCompanySetting enum names that count only for that table.
        /// Comparisons are exact and case-sensitive, and any name not listed returns false. Every
        /// group yields true, so the order of the groups does not change the answer.
        /// </summary>
        public static bool DoesFieldRequireConversionForLocalDB(string strTableName, string strFieldName)
        {
            bool blnReturn = false;

            try
            {
                //first look for enum and lngWFKelements

                //lngenms
                if (strFieldName == "lngenmPayrollStatus" ||
                    strFieldName == "lngenmPaymentMethod" ||
                    strFieldName == "lngenmPayFrequency" ||
                    strFieldName == "lngenmPaymentType")
                {
                    blnReturn = true;
                }
                else if(strFieldName == "lngWFKPensionFund"  ||
                        strFieldName == "lngWFKAEGroup" ||
                        strFieldName == "lngWFKPaymentSource"  ||
                        strFieldName == "lngWFKAdditionDeduction" ||
                        strFieldName == "lngWFKLUAEO" ||
                        strFieldName == "lngWFKBeneficiary" ||
                        strFieldName == "lngWFKDivision" ||
                        strFieldName == "lngWFKDepartment" ||
                        strFieldName == "lngWFKLocation")
                {
                    blnReturn = true;
                }
                else if(strFieldName == "strTaxDistrict"  ||
                        strFieldName =="strNICode" ||
                        strFieldName == "strTitle" ||
                        strFieldName == "lngWFKAdditionDeduction"  ||
                        strFieldName == "lngWFKLUAEO" ||
                        strFieldName == "lngWFKBeneficiary" ||
                        strFieldName == "lngWFKDivision" ||
                        strFieldName == "lngWFKDepartment" ||
                        strFieldName == "lngWFKLocation")
                {
                    blnReturn = true;
                }
                else if (strTableName == "tblCompanySetting" && strFieldName == "lngenmEmployeePayslipReleaseTiming" ||
                         strTableName == "tblCompanySetting" && strFieldName == "lngenmEmployeeP60ReleaseTiming" ||
                         strTableName == "tblCompanySetting" && strFieldName == "lngenmEmployeeP45ReleaseTiming" ||
                         strTableName == "tblCompanySetting" && strFieldName == "lngenmPayslipType" ||
                         strTableName == "tblCompanySetting" && strFieldName == "lngenmAllowCompanyToSetRemittancePaid" ||
                         strTableName == "tblCompanySetting" && strFieldName == "lngenmCompanyPortalAccess" ||
                         strTableName == "tblCompanySetting" && strFieldName == "lngenmEmployeePortalAccess")
                {
                    blnReturn = true;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnReturn;
        }
        #endregion

        /// <summary>
        /// Rewrites one portal field into its local form through the ref outputs and returns true
        /// when a local name was produced. Lookup fields convert only strNewValue: they take the
        /// first matching local row's primary key and rename the field to its lngFK column. Dec
        /// names are only renamed. Date fields are the exception: both values are reformatted, but
        /// the name is not set and the result stays false. Any output not assigned keeps what the
        /// caller passed in. A non-numeric value for an enum or key field makes Int32.Parse throw,
        /// and the catch rethrows it.
        /// </summary>
        public static bool GetLocalDBFieldNameAndValue(string strFieldName, string strNewValue, string strOldValue, ref string strReturnedFieldName,
                       ref string strReturnedNewValue, ref string strReturnedOldValue)
        {
            //→Initialise Variables
            bool blnReturn = false;

            // Every helper and table below is created on each call whatever the field, though each
            // branch uses only its own pair.
            clsLUPayrollStatus clsLUPayrollStatus = new clsLUPayrollStatus();
            clsLUPaymentMethod clsLUPaymentMethod = new clsLUPaymentMethod();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            clsDivision objDivision = new clsDivision();
            clsDepartment objDepartment = new clsDepartment();
            clsLocation objLocation = new clsLocation();
            clsPensionFund objPensionFund = new clsPensionFund();
            clsAEGroup objAEGroup = new clsAEGroup();
            clsPaymentSource objPaymentSource = new clsPaymentSource();
            clsAdditionDeduction objAddDed = new clsAdditionDeduction();
            clsLUAEO objLUAEO = new clsLUAEO();
            clsBeneficiary objBeneficiary = new clsBeneficiary();

            dstDivision.tblDivisionDataTable dtDiv = new dstDivision.tblDivisionDataTable();
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();
            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAEGroup.tblAEGroupDataTable dtAEGroup = new dstAEGroup.tblAEGroupDataTable();
            dstLUAEO.tblLUAEODataTable dtLUAEO = new dstLUAEO.tblLUAEODataTable();
            dstBeneficiary.tblBeneficiaryDataTable dtBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable dtPaymentMethod = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();
            int intLUPayFrequency = 0;

            try
            {
                /* //→Looking for strFieldName values containing dtm */
                if (strFieldName.Substring(0, 3) == "dtm")
                {
                    DateTime dtmDate;
                    if (DateTime.TryParse(strNewValue, out dtmDate))
                    {
                        strReturnedNewValue = dtmDate.ToShortDateString();
                    }
                    if (DateTime.TryParse(strOldValue, out dtmDate))
                    {
                        strReturnedOldValue = dtmDate.ToShortDateString();
                    }
                }
                //lngenms
                else if (strFieldName == "lngenmPayrollStatus" )
                {
                    if (clsLUPayrollStatus.GetRowsByEnumlngenm(Int32.Parse(strNewValue), ref dtPayrollStatus))
                    {
                        strReturnedNewValue = dtPayrollStatus[0].lngPKLUPayrollStatus.ToString();
                        strReturnedFieldName = "lngFKLUPayrollStatus";
                        blnReturn = true;
                    }
                }
                else if (strFieldName == "lngenmPaymentMethod")
                {
                    if (clsLUPaymentMethod.GetRowsByEnumlngenm(Int32.Parse(strNewValue), ref dtPaymentMethod))
                    {
                        strReturnedNewValue = dtPaymentMethod[0].lngPKLUPaymentMethod.ToString();
                        strReturnedFieldName = "lngFKLUPaymentMethod";
                        blnReturn = true;
                    }
                }
                else if (strFieldName == "lngenmPayFrequency")
                {
                    // The parsed number is cast straight to PayFrequency, and C# accepts any
                    // integer in that cast. An unknown number therefore reaches GetPKFromEnum
                    // rather than failing here, and only a false result from it leaves the outputs
                    // untouched.
                    if (clsLUPayFrequency.GetPKFromEnum(ref intLUPayFrequency, (GalneRen.Payroll.Enums.PayFrequency)Int32.Parse(strNewValue)))
                    {
                        strReturnedNewValue = intLUPayFrequency.ToString();
                        strReturnedFieldName = "lngFKLUPayFrequency";
                        blnReturn = true;
                    }
                }
                //→Looking for strFieldName values containing lngWFK ie Registration Elements
                else if (strFieldName == "lngWFKDivision")
                {
                    if (objDivision.GetRowsByWPKDivision(Int32.Parse(strNewValue), ref dtDiv))
                    {
                        if (dtDiv.Rows.Count > 0)
                        {
                            strReturnedNewValue = dtDiv[0].lngPKDivision.ToString();
                            strReturnedFieldName = "lngFKDivision";
                            blnReturn = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKDepartment")
                {
                    if (objDepartment.GetRowsByWPKDepartment(Int32.Parse(strNewValue), ref dtDepartment))
                    {
                        if (dtDepartment.Rows.Count > 0)
                        {
                            strReturnedNewValue = dtDepartment[0].lngPKDepartment.ToString();
                            strReturnedFieldName = "lngFKDepartment";
                            blnReturn = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKLocation")
                {
                    if (objLocation.GetRowsByWPKLocation(Int32.Parse(strNewValue), ref dtLocation))
                    {
                        if (dtLocation.Rows.Count > 0)
                        {
                            strReturnedNewValue = dtLocation[0].lngPKLocation.ToString();
                            strReturnedFieldName = "lngFKLocation";
                            blnReturn = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKPensionFund")
                {
                    if (objPensionFund.GetRowsByWPKPensionFund(Int32.Parse(strNewValue), ref dtPensionFund))
                    {
                        if (dtPensionFund.Rows.Count > 0)
                        {
                            strReturnedNewValue = dtPensionFund[0].lngPKPensionFund.ToString();
                            strReturnedFieldName = "lngFKPensionFund";
                            blnReturn = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKAEGroup")
                {
                    if (objAEGroup.GetRowsByWPKAEGroup(Int32.Parse(strNewValue), ref dtAEGroup))
                    {
                        if (dtAEGroup.Rows.Count > 0)
                        {
                            strReturnedNewValue = dtAEGroup[0].lngPKAEGroup.ToString();
                            strReturnedFieldName = "lngFKAEGroup";
                            blnReturn = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKPaymentSource")
                {
                    if (objPaymentSource.GetRowsByWPKPaymentSource(Int32.Parse(strNewValue), ref dtPaymentSource))
                    {
                        if (dtPaymentSource.Rows.Count > 0)
                        {
                            strReturnedNewValue = dtPaymentSource[0].lngPKPaymentSource.ToString();
                            strReturnedFieldName = "lngFKPaymentSource";
                            blnReturn = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKAdditionDeduction")
                {
                    if (objAddDed.GetRowsByWPKAdditionDeduction(Int32.Parse(strNewValue), ref dtAdditionDeduction))
                    {
                        if (dtAdditionDeduction.Rows.Count > 0)
                        {
                            strReturnedNewValue = dtAdditionDeduction[0].lngPKAdditionDeduction.ToString();
                            strReturnedFieldName = "lngFKAdditionDeduction";
                            blnReturn = true;
                        }
                    }
                }
                else if (strFieldName == "lngWFKBeneficiary")
                {
                    if (objBeneficiary.GetRowsByWPKBeneficiary(Int32.Parse(strNewValue), ref dtBeneficiary))
                    {
                        if (dtBeneficiary.Rows.Count > 0)
                        {
                            strReturnedNewValue = dtBeneficiary[0].lngPKBeneficiary.ToString();
                            strReturnedFieldName = "lngFKBeneficiary";
                            blnReturn = true;
                        }
                    }
                }
                //→Looking for strFieldName values containing dec ie need to take the first 3 chars and insert "dbl" at the front in their place
                else if (strFieldName.Substring(0, 3) == "dec")
                {
                    //strip off the "dec" and insert a "dbl" in its place, and return this as the strFieldName
                    strReturnedFieldName = "dbl" + strFieldName.Substring(3);
                    blnReturn = true;
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Converts one field in place for an update. strTitle, strNICode and strTaxDistrict text
        /// is replaced by the matching local key, and the name by its lngFK column. bln values
        /// written as True or False become 1 or 0. When a lookup fails, both ref arguments are left
        /// as they were, so the caller still holds the text field. Names other than strTitle and
        /// strNICode pass through a Substring prefix test, which throws for names shorter than
        /// three characters.
        /// </summary>
        public static void GetLocalDBFieldNameAndValueForUpdate(ref string strFieldName, ref  string strNewValue, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //→Initialise Variables
            clsLUTitle objLUTitle = new clsLUTitle();
            clsLUNICode objLUNICode = new clsLUNICode();
            clsTaxDistrict objTaxDistrict = new clsTaxDistrict();

            dstLUTitle.tblLUTitleDataTable dtLUTitle = new dstLUTitle.tblLUTitleDataTable();
            dstLUNICode.tblLUNICodeDataTable dtLUNICode = new dstLUNICode.tblLUNICodeDataTable();
            dstTaxDistrict.tblTaxDistrictDataTable dtTaxDistrict = new dstTaxDistrict.tblTaxDistrictDataTable();

            dstTaxDistrict.tblTaxDistrictRow drTaxDist;

            int intLUTitlePK = 0;
            int intLUNICodePK = 0;
            int intTaxDistrictFK = 0;
            int intTaxDistrictPK = 0;
            try
            {
                //→Get the pk values from the text representing the enums, lngPKs and lngFKs
                if (strFieldName == "strTitle")
                {
                    // GetPKFromTitleName receives the working table and the text. Only on success
                    // does the key replace the text and the name change.
                    if (objLUTitle.GetPKFromTitleName(ref dtLUTitle, strNewValue, ref intLUTitlePK))
                    {
                        strNewValue = intLUTitlePK.ToString();
                        strFieldName = "lngFKLUTitle";
                    }
                }
                else if (strFieldName == "strNICode")
                {
                    //lngFKLUNICode
                    if (objLUNICode.GetPKFromNICodeName(ref dtLUNICode, strNewValue, ref intLUNICodePK))
                    {
                        strNewValue = intLUNICodePK.ToString();
                        strFieldName = "lngFKLUNICode";
                    }
                }
                else if (strFieldName.Substring(0, 3) == "bln")
                {
                    // The match is exact and case-sensitive, the form bool.ToString produces. Any
                    // other text, such as lower-case true, passes through unchanged with the field
                    // name kept.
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
                    //lngFKTaxDistrict
                    if (objTaxDistrict.GetTaxDistrictWherestrTaxDistrictEqualsRows(strNewValue, ref dtTaxDistrict))
                    {
                        strNewValue = dtTaxDistrict[0].lngPKTaxDistrict.ToString();
                        strFieldName = "lngFKTaxDistrict";
                    }
                    else
                    {
                        //attempt to add a new one
                        //check to see if new value is a valid integer
                        if (int.TryParse(strNewValue, out intTaxDistrictFK))
                        {
                            // The new row comes from the same table the failed lookup filled, so
                            // it carries the tax district schema. The caller's message list is
                            // handed to SaveRow by reference, and the parsed number itself is not
                            // stored.
                            drTaxDist = (dstTaxDistrict.tblTaxDistrictRow)dtTaxDistrict.NewRow();
                            drTaxDist.strTaxDistrict = strNewValue;
                            if (objTaxDistrict.SaveRow(drTaxDist, ref intTaxDistrictPK, ref rlsBLLMessage))
                            {
                                strNewValue = intTaxDistrictPK.ToString();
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
        /// Builds year-month-day text from the date's numbers, dropping any time part. Parts are
        /// not zero padded, so a month of 3 comes out as -3- rather than -03-. The field order is
        /// fixed and does not follow the current culture.
        /// </summary>
        public static string GetUKRegionalDateForSQL(DateTime dtmDateToFormat)
        {

            return dtmDateToFormat.Year.ToString() + "-" + dtmDateToFormat.Month.ToString() + "-" + dtmDateToFormat.Date.Day.ToString();
        }

        /// <summary>
        /// Handles only lngenmAEO. The enum number is matched in the LUAEO lookup, and when a row
        /// exists the value becomes that row's local key, the name becomes lngFKLUAEO, and true is
        /// returned. Any other name, or an empty lookup, returns false with both arguments
        /// unchanged. A non-numeric value makes Int32.Parse throw.
        /// </summary>
        public static bool GetLocalDBFieldNameAndValueForSpecialCases(ref string strFieldName, ref string strNewValue)
        {
            clsLUAEO objLUAEO = new clsLUAEO();
            dstLUAEO.tblLUAEODataTable dtLUAEO = new dstLUAEO.tblLUAEODataTable();
            bool blnReturn = false;
            try
            {
                if (strFieldName == "lngenmAEO")
                {
                    if (objLUAEO.GetRowsByEnumAEO(Int32.Parse(strNewValue), ref dtLUAEO))
                    {
                        if (dtLUAEO.Rows.Count > 0)
                        {
                            strNewValue = dtLUAEO[0].lngPKLUAEO.ToString();//still holding strNewValue value
                            strFieldName = "lngFKLUAEO";//still holding strFieldName value
                            blnReturn = true;// this indicates an acceptable change
                        }
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }
            return blnReturn;
        }
        
        #region Update Local DB "REGISTRATION" Element values to User Friendly values from Portal values...saves users having to look up information in Maintenance

        /// <summary>
        /// Turns a stored key or enum number into display text for the named field. It returns the
        /// input unchanged when the name is not handled or a lookup finds nothing. Key fields read
        /// a name column from the matching local row; enum fields cast the number to the enum type
        /// and ask a conversion helper for its text. For every handled name the value must be
        /// numeric, because Int32.Parse throws otherwise and the catch rethrows it.
        /// </summary>
        public static string GetUserFriendlyFieldValue(string strFieldName, string strFieldValue)
        {
            string strReturn = strFieldValue;
            clsLUPayrollStatus clsLUPayrollStatus = new clsLUPayrollStatus();
            clsLUPaymentMethod clsLUPaymentMethod = new clsLUPaymentMethod();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable dtPaymentMethod = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            clsCompany objCompany = new clsCompany();
            clsDepartment objDepartment = new clsDepartment();
            clsDivision objDivision = new clsDivision();
            clsLocation objLocation = new clsLocation();
            clsPensionFund objPensionFund = new clsPensionFund();
            clsEmployee objEmployee = new clsEmployee();
            clsAEGroup objAEGroup = new clsAEGroup();
            clsAdditionDeduction objAdditionDeduction = new clsAdditionDeduction();
            clsPaymentSource objPaymentSource = new clsPaymentSource();
            clsLUAEO objLUAEO = new clsLUAEO();
            clsBeneficiary objBeneficiary = new clsBeneficiary();


            dstBeneficiary.tblBeneficiaryDataTable dtLUBeneficiaryTable = new dstBeneficiary.tblBeneficiaryDataTable();
            dstLUAEO.tblLUAEODataTable dtLUAEO = new dstLUAEO.tblLUAEODataTable();
            dstPaymentSource.tblPaymentSourceDataTable dtPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstAdditionDeduction.tblAdditionDeductionDataTable dtAdditionDeduction = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAEGroup.tblAEGroupDataTable dtAEGroup = new dstAEGroup.tblAEGroupDataTable();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstPensionFund.tblPensionFundDataTable dtPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();
            dstDivision.tblDivisionDataTable dtDivision = new dstDivision.tblDivisionDataTable();
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            try
            {
                // A string switch compares exactly and is case-sensitive, so the lngpaystatus case
                // below matches only that lower-case spelling.
                switch (strFieldName)
                {
                    case "lngFKCompany":
                        if (objCompany.GetCompanyRow(Int32.Parse(strFieldValue), ref dtCompany))
                        {
                            if (dtCompany.Rows.Count > 0)
                            {
                                strReturn = dtCompany[0].strCompanyName.ToString();
                            }
                        }
                        break;
                    case "lngFKDepartment":
                        if (objDepartment.GetDepartmentRow(Int32.Parse(strFieldValue), ref dtDepartment))
                        {
                            if (dtDepartment.Rows.Count > 0)
                            {
                                strReturn = dtDepartment[0].strDepartmentName.ToString();
                            }
                        }
                        break;
                    case "lngFKDivision":
                        if (objDivision.GetDivisionRow(Int32.Parse(strFieldValue), ref dtDivision))
                        {
                            if (dtDivision.Rows.Count > 0)
                            {
                                strReturn = dtDivision[0].strDivisionName.ToString();
                            }
                        }
                        break;
                    case "lngFKLocation":
                        if (objLocation.GetLocationRow(Int32.Parse(strFieldValue), ref dtLocation))
                        {
                            if (dtLocation.Rows.Count > 0)
                            {
                                strReturn = dtLocation[0].strLocationName.ToString();
                            }
                        }
                        break;
                    case "lngFKPensionFund":
                        if (objPensionFund.GetPensionFundRow(Int32.Parse(strFieldValue), ref dtPensionFund))
                        {
                            if (dtPensionFund.Rows.Count > 0)
                            {
                                strReturn = dtPensionFund[0].strPensionFundName.ToString();
                            }
                        }
                        break;
                    case "lngFKEmployee":
                        if (objEmployee.GetEmployeeRow(Int32.Parse(strFieldValue), ref dtEmployee))
                        {
                            if (dtEmployee.Rows.Count > 0)
                            {
                                // Employees are shown as surname, then a comma with no space, then
                                // forenames.
                                strReturn = dtEmployee[0].strSurname + "," + dtEmployee[0].strForenames;
                            }
                        }
                        break;
                    case "lngFKAEGroup":
                        if (objAEGroup.GetAEGroupRow(Int32.Parse(strFieldValue), ref dtAEGroup))
                        {
                            if (dtAEGroup.Rows.Count > 0)
                            {
                                strReturn = dtAEGroup[0].strAEGroup;
                            }
                        }
                        break;
                    case "lngFKPaymentSource":
                        if (objPaymentSource.GetPaymentSourceRow(Int32.Parse(strFieldValue), ref dtPaymentSource))
                        {
                            if (dtPaymentSource.Rows.Count > 0)
                            {
                                strReturn = dtPaymentSource[0].strPaymentSource;
                            }
                        }
                        break;
                    case "lngFKAdditionDeduction":
                        if (objAdditionDeduction.GetAdditionDeductionRow(Int32.Parse(strFieldValue), ref dtAdditionDeduction))
                        {
                            if (dtAdditionDeduction.Rows.Count > 0)
                            {
                                strReturn = dtAdditionDeduction[0].strDescription;
                            }
                        }
                        break;
                    case "lngFKLUAEO":
                        if (objLUAEO.GetLUAEORow(Int32.Parse(strFieldValue), ref dtLUAEO))
                        {
                            if (dtLUAEO.Rows.Count > 0)
                            {
                                strReturn = dtLUAEO[0].strDescription;
                            }
                        }
                        break;
                    case "lngFKBeneficiary":
                        if (objBeneficiary.GetBeneficiaryRow(Int32.Parse(strFieldValue), ref dtLUBeneficiaryTable))
                        {
                            if (dtLUBeneficiaryTable.Rows.Count > 0)
                            {
                                strReturn = dtLUBeneficiaryTable[0].strBeneficiary;
                            }
                        }
                        break;
                    // This field has no local lookup table here; the number is cast to
                    // CHAPSPaymentType and converted to its constant text.
                    case "lngenmPaymentType":
                        strReturn = GalneRen.Payroll.EnumConversion.clsEnumConversion.GetCHAPSPaymentTypeConstantFromEnum((GalneRen.Payroll.Enums.CHAPSPaymentType)Int32.Parse(strFieldValue));
                        break;
                    // This case and the lngFKLUPaymentMethod and lngFKLUPayFrequency cases read
                    // the first row without a row-count check. They rely on a true result meaning
                    // a row exists.
                    case "lngFKLUPayrollStatus":
                        if (clsLUPayrollStatus.GetLUPayrollStatusRow(Int32.Parse(strFieldValue), ref dtPayrollStatus))
                        {
                            strReturn = dtPayrollStatus[0].strPayrollStatus;
                        }
                        break;
                    case "lngFKLUPaymentMethod":
                        if (clsLUPaymentMethod.GetLUPaymentMethodRow(Int32.Parse(strFieldValue), ref dtPaymentMethod))
                        {
                            strReturn = dtPaymentMethod[0].strPaymentMethod;
                        }
                        break;
                    // Unlike the other enum cases, this one uses an instance helper and passes
                    // strReturn by ref to receive the text, instead of assigning a return value.
                    case "lngGender":
                        GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
                        objEnumConversion.GetGenderFromEnum(Int32.Parse(strFieldValue), ref strReturn);
                        break;
                    case "lngMaritalStatus":
                        // As in the other enum cases, any integer casts to the enum without a
                        // check, so the text for an undefined number depends on the conversion
                        // helper.
                        strReturn = GalneRen.Payroll.EnumConversion.clsEnumConversion.GetMaritalStatusConstantFromEnum((GalneRen.Payroll.Enums.MaritalStatus)Int32.Parse(strFieldValue));
                        break;
                    case "lngFKLUPayFrequency":
                        if (clsLUPayFrequency.GetLUPayFrequencyRow(Int32.Parse(strFieldValue), ref dtLUPayFrequency))
                        {
                            strReturn = dtLUPayFrequency[0].strPayFrequency;
                        }
                        break;
                    case "lngTaxTreatment":
                        strReturn = GalneRen.Payroll.EnumConversion.clsEnumConversion.GetTaxTreatmentConstantFromEnum((GalneRen.Payroll.Enums.TaxTreatment)Int32.Parse(strFieldValue));
                        break;
                    case "lngBusinessType":
                        strReturn = GalneRen.Payroll.EnumConversion.clsEnumConversion.GetBusinessTypeConstantFromEnum((GalneRen.Payroll.Enums.BusinessType)Int32.Parse(strFieldValue));
                        break;
                    // Opt-in, PRP definition and AE pension type text come from the AutoEnrolment
                    // conversion helper; the other enum cases use the Payroll one.
                    case "lngOptIn":
                        strReturn = GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion.GetOptInStatusConstantFromEnum((GalneRen.AutoEnrolment.Enums.OptInStatus)Int32.Parse(strFieldValue));
                        break;
                    case "lngSSPBasicAdj":
                        strReturn = GalneRen.Payroll.EnumConversion.clsEnumConversion.GetBasicAdjustmentConstantFromEnum((GalneRen.Payroll.Enums.BasicAdjustment)Int32.Parse(strFieldValue));
                        break;
                    case "lngpaystatus":
                        strReturn = GalneRen.Payroll.EnumConversion.clsEnumConversion.GetPayStatusConstantFromEnum((GalneRen.Payroll.Enums.PayStatus)Int32.Parse(strFieldValue));
                        break;
                    case "lngenmPRPDefinition":
                        strReturn = GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion.GetPRPDefinitionConstantFromEnum((GalneRen.AutoEnrolment.Enums.PRPDefinition)Int32.Parse(strFieldValue));
                        break;
                    case "lngAEPensionType":
                        strReturn = GalneRen.AutoEnrolment.EnumConversion.clsEnumConversion.GetAEPensionTypeConstantFromEnum((GalneRen.AutoEnrolment.Enums.AEPensionType)Int32.Parse(strFieldValue));
                        break;
                    default:
                        //do nothing
                        break;
                }
            }
            catch (Exception)
            {
                throw;
            }

            return strReturn;
        }
        #endregion

        #region Object Conversions

        /// <summary>
        /// Builds a List of typ with one new typ instance per row. Each public property is copied
        /// when its name matches a column and GetExcludePropertyState allows it.
        /// Activator.CreateInstance needs a public parameterless constructor. Properties with no
        /// matching column keep their default values, and an empty table gives an empty list.
        /// </summary>
        public static IList PopulateObjectListFromDataTable(DataTable dt, Type typ, bool vblnInsert)
        {
            try
            {
                PropertyInfo[] properties;

                Type genericListType = typeof(List<>);
                // Create instance of List<T> with Type of "type".
                Type concreteType = genericListType.MakeGenericType(new[] { typ });
                // MakeGenericType turns List<> into List<typ>, so the returned IList accepts only
                // typ instances and throws if anything else is added.
                IList list = (IList)Activator.CreateInstance(concreteType);
                properties = typ.GetProperties();
                foreach (DataRow dr in dt.Rows)
                {
                    Object obj = Activator.CreateInstance(typ);

                    foreach (PropertyInfo pi in properties)
                    {
                        // GetExcludePropertyState returns true for properties to copy and false
                        // for the three it skips, despite its name.
                        if (GetExcludePropertyState(pi.Name, vblnInsert))
                        {
                            if (dt.Columns.Contains(pi.Name))
                            {
                                // An Int64 column is narrowed for an Int32 property because
                                // SetValue does not convert numeric types. Convert.ToInt32 throws
                                // OverflowException for a value outside the Int32 range, such as
                                // 3000000000, and InvalidCastException for a DBNull cell.
                                if (dt.Columns[pi.Name].DataType == typeof(Int64) && obj.GetType().GetProperty(pi.Name).PropertyType == typeof(Int32))
                                {
                                    int intPropertyValue = Convert.ToInt32(dr[pi.Name]);
                                    obj.GetType().GetProperty(pi.Name).SetValue(obj, intPropertyValue, null);
                                }
                                else
                                {
                                    // Other values are set unconverted, so the column type must be
                                    // assignable to the property type. A DBNull.Value cell cannot
                                    // be set on a value-type or string property, and SetValue
                                    // throws.
                                    obj.GetType().GetProperty(pi.Name).SetValue(obj, dr[pi.Name], null);
                                }
                            }
                        }
                    }
                    list.Add(obj);
                }
                return list;
            }
            catch (Exception Exc)
            {
                // throw Exc rethrows the same exception but restarts its stack trace at this
                // method, unlike the bare throw used in the methods above.
                throw Exc;
            }
        }

        /// <summary>
        /// Applies the same copying rule as the list version to a single DataRow and returns one
        /// typ instance. Column names and types come from the row's own table.
        /// </summary>
        public static object PopulateObjectFromDataRow(DataRow dr, Type typ, bool vblnInsert)
        {
            try
            {
                PropertyInfo[] properties;

                Object obj = Activator.CreateInstance(typ);
                properties = typ.GetProperties();

                foreach (PropertyInfo pi in properties)
                {
                    if (GetExcludePropertyState(pi.Name, vblnInsert))
                    {
                        if (dr.Table.Columns.Contains(pi.Name))
                        {
                            if (dr.Table.Columns[pi.Name].DataType == typeof(Int64) && obj.GetType().GetProperty(pi.Name).PropertyType == typeof(Int32))
                            {
                                int intPropertyValue = Convert.ToInt32(dr[pi.Name]);
                                obj.GetType().GetProperty(pi.Name).SetValue(obj, intPropertyValue, null);
                            }
                            else
                            {
                                obj.GetType().GetProperty(pi.Name).SetValue(obj, dr[pi.Name], null);
                            }
                        }
                    }
                }
                return obj;
            }
            catch (Exception Exc)
            {
                throw Exc;
            }

        }

        /// <summary>
        /// Copies only the first row of dt into one typ instance. Unlike the two methods above, it
        /// does not check Columns.Contains. Every copied property must have a column, or the column
        /// lookup returns null and reading DataType throws. dt must also have at least one row, or
        /// Rows[0] throws.
        /// </summary>
        public static object PopulateObjectFromDataTable(DataTable dt, Type typ, bool vblnInsert)
        {
            try
            {
                PropertyInfo[] properties;

                Object obj = Activator.CreateInstance(typ);
                properties = typ.GetProperties();

                foreach (PropertyInfo pi in properties)
                {
                    if (GetExcludePropertyState(pi.Name, vblnInsert))
                    {
                        if (dt.Columns[pi.Name].DataType == typeof(Int64) && obj.GetType().GetProperty(pi.Name).PropertyType == typeof(Int32))
                        {
                            int intPropertyValue = Convert.ToInt32(dt.Rows[0][pi.Name]);
                            obj.GetType().GetProperty(pi.Name).SetValue(obj, intPropertyValue, null);
                        }
                        else
                        {
                            obj.GetType().GetProperty(pi.Name).SetValue(obj, dt.Rows[0][pi.Name], null);
                        }
                    }
                }

                return obj;
            }
            catch (Exception Exc)
            {
                throw Exc;
            }

        }

        /// <summary>
        /// Returns true to mean copy the property, and false for lngWFKRegistration, lngenmRowState
        /// and lngenmRowSyncState. The reflection methods above therefore never set those three.
        /// Matching is exact and case-sensitive, and the two checks cannot both match one name.
        /// </summary>
        internal static bool GetExcludePropertyState(string vstrPropertyName, bool vblnInsert)
        {
            bool blnReturn = true;
            try
            {
                if (vstrPropertyName == "lngWFKRegistration")
                {
                    blnReturn = false;
                }
                if (vstrPropertyName == "lngenmRowState" || vstrPropertyName == "lngenmRowSyncState")
                {
                    blnReturn = false;
                }
            }
            catch (Exception Exc)
            {
                throw Exc;
            }
            return blnReturn;
        }

        #endregion
        /// <summary>
        /// Fills the key columns of a local employee row from a deserialized portal employee. The
        /// primary key is zeroed. Company, division, department and location keys are resolved from
        /// the portal keys, and title, NI code and pay frequency go through
        /// GetLocalDBFieldValueFromPortalField. The row is a reference object, so these assignments
        /// change the caller's row in place, and no other columns are touched here.
        /// </summary>
        public static void ConvertPortalEmployeeValuesToDataRow(BRASAVEL.Classes.WebAPI.Standard.Employee objEmployeeDeserialize, ref DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeRow drEmployee)
        {
            try
            {
                //→PK
                drEmployee.lngPKEmployee = 0;

                //→FK's
                drEmployee.lngFKCompany = clsCompany.GetCompanyPKFromWPK(objEmployeeDeserialize.lngWFKCompany);
                drEmployee.lngFKDivision = clsDivision.GetDivisionPKFromWPK(objEmployeeDeserialize.lngWFKDivision);
                drEmployee.lngFKDepartment = clsDepartment.GetDepartmentPKFromWPK(objEmployeeDeserialize.lngWFKDepartment);
                drEmployee.lngFKLocation = clsLocation.GetLocationPKFromWPK(objEmployeeDeserialize.lngWFKLocation);

                // Each of these three lookups falls back to 0, the default int, when nothing
                // matches. A zero key here therefore means no match was found rather than an
                // error.
                drEmployee.lngFKLUTitle = GetLocalDBFieldValueFromPortalField<int>("strTitle", objEmployeeDeserialize.strTitle);
                drEmployee.lngFKLUNICode = GetLocalDBFieldValueFromPortalField<int>("strNICode", objEmployeeDeserialize.strNICode);
                // The value's string form is parsed with Int32.Parse in the helper, so it must
                // come out as numeric text.
                drEmployee.lngFKLUPayFrequency = GetLocalDBFieldValueFromPortalField<int>("lngenmPayFrequency", objEmployeeDeserialize.lngenmPayFrequency.ToString());
            }
            catch (Exception Exc)
            {   
                throw Exc;
            }
        }

        /// <summary>
        /// Maps one portal lookup field to the local primary key: strTitle and strNICode by their
        /// text, and the three lngenm names by enum number. The key is boxed and then unboxed to T,
        /// which succeeds only when T is exactly the key's runtime type; the title, NI code and pay
        /// frequency keys are int. An unhandled name or a failed lookup returns default(T), which
        /// for int is 0 and cannot be told apart from a real key of 0.
        /// </summary>
        public static T GetLocalDBFieldValueFromPortalField<T>(string strFieldName, string strValue)
        {
            #region Declare and Initialise
            clsLUTitle objLUTitle = new clsLUTitle();
            clsLUNICode objLUNICode = new clsLUNICode();

            dstLUTitle.tblLUTitleDataTable dtLUTitle = new dstLUTitle.tblLUTitleDataTable();
            dstLUNICode.tblLUNICodeDataTable dtLUNICode = new dstLUNICode.tblLUNICodeDataTable();

            clsLUPayrollStatus clsLUPayrollStatus = new clsLUPayrollStatus();
            clsLUPaymentMethod clsLUPaymentMethod = new clsLUPaymentMethod();
            clsLUPayFrequency clsLUPayFrequency = new clsLUPayFrequency();

            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable dtPaymentMethod = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();

            int intLUTitlePK = 0;
            int intLUNICodePK = 0;
            int intLUPayFrequency = 0;
            #endregion

            try
            {
                //LookUp fields need to be converted to LocalDB PK equivalents

                if (strFieldName == "strTitle")
                {
                    if (objLUTitle.GetPKFromTitleName(ref dtLUTitle, strValue, ref intLUTitlePK))
                    {
                        return (T)(object)intLUTitlePK;
                    }
                }
                else if (strFieldName == "strNICode")
                {
                    if (objLUNICode.GetPKFromNICodeName(ref dtLUNICode, strValue, ref intLUNICodePK))
                    {
                        return (T)(object)intLUNICodePK;
                    }
                }
                else if (strFieldName == "lngenmPayrollStatus")
                {
                    // As in GetLocalDBFieldNameAndValue, the first row is read without a row-count
                    // check, relying on a true result meaning a row came back.
                    if (clsLUPayrollStatus.GetRowsByEnumlngenm(Int32.Parse(strValue), ref dtPayrollStatus))
                    {
                        return (T)(object)dtPayrollStatus[0].lngPKLUPayrollStatus;
                    }
                }
                else if (strFieldName == "lngenmPaymentMethod")
                {
                    if (clsLUPaymentMethod.GetRowsByEnumlngenm(Int32.Parse(strValue), ref dtPaymentMethod))
                    {
                        return (T)(object)dtPaymentMethod[0].lngPKLUPaymentMethod;
                    }
                }
                else if (strFieldName == "lngenmPayFrequency")
                {
                    // Any parsed integer casts to PayFrequency, so only a false result from
                    // GetPKFromEnum sends this case to the default return.
                    if (clsLUPayFrequency.GetPKFromEnum(ref intLUPayFrequency, (GalneRen.Payroll.Enums.PayFrequency)Int32.Parse(strValue)))
                    {
                        return (T)(object)intLUPayFrequency;
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

            // Reached when no branch found a key, including any field name not handled above.
            return default(T);
        }


        #endregion
    }
}
