using System;
using System.Linq;
using System.Text.RegularExpressions;
using System.Net.Mail;
using System.Xml.Serialization;
using System.Windows;
using System.Windows.Forms;
using System.Xml.XPath;
using GalneRen.Payroll.Enums;

namespace GalneRen.Reports
{
    /// <summary>
    /// Holds one stored report together with the company, employee, pay frequency and tax period
    /// range it covers. The tax week or month numbers are counted in periods of the chosen pay
    /// frequency.
    /// </summary>
    public class clsPortalReport
    {
        private int _intCompanyPK;
        private int _intEmployeePK;
        private PayFrequency _enmPayFrequency;
        private int _intStartTaxWM;
        private int _intEndTaxWM;
        private Enums.ReportType _enmReportType;
        private int _intReportID;
        private bool _blnDelete;
        private byte[] _bytReport;
        private string _strReportName;
        private int _intWPKCompany;

        /// <summary>
        /// Gets or sets the company unique identifier.
        /// </summary>
        /// <value>
        /// The company unique identifier.
        /// </value>
        public int lngCompanyPK
        {
            get { return _intCompanyPK; }
            set { _intCompanyPK = value; }
        }

        /// <summary>
        /// Gets or sets the employee unique identifier.
        /// </summary>
        /// <value>
        /// The employee unique identifier.
        /// </value>
        public int lngEmployeePK
        {
            get { return _intEmployeePK; }
            set { _intEmployeePK = value; }
        }

        /// <summary>
        /// Gets or sets the pay frequency.
        /// </summary>
        /// <value>
        /// The pay frequency.
        /// </value>
        public PayFrequency enmPayFrequency
        {
            get { return _enmPayFrequency; }
            set { _enmPayFrequency = value; }
        }

        /// <summary>
        /// Gets or sets the start tax week month.
        /// </summary>
        /// <value>
        /// The start tax week month.
        /// </value>
        public int lngStartTaxWM
        {
            get { return _intStartTaxWM; }
            set { _intStartTaxWM = value; }
        }

        /// <summary>
        /// Gets or sets the end tax week month.
        /// </summary>
        /// <value>
        /// The end tax week month.
        /// </value>
        public int lngEndTaxWM
        {
            get { return _intEndTaxWM; }
            set { _intEndTaxWM = value; }
        }

        /// <summary>
        /// Gets or sets the type of the report.
        /// </summary>
        /// <value>
        /// The type of the report.
        /// </value>
        public Enums.ReportType enmReportType
        {
            get { return _enmReportType; }
            set { _enmReportType = value; }
        }

        /// <summary>
        /// Gets or sets the report unique identifier.
        /// </summary>
        /// <value>
        /// The report unique identifier.
        /// </value>
        public int lngReportID
        {
            get { return _intReportID; }
            set { _intReportID = value; }
        }

        /// <summary>
        /// Gets or sets a value indicating whether [delete].
        /// </summary>
        /// <value>
        ///   <c>true</c> if [delete]; otherwise, <c>false</c>.
        /// </value>
        public bool blnDelete
        {
            get { return _blnDelete; }
            set { _blnDelete = value; }
        }

        /// <summary>
        /// Gets or sets the byteRreport.
        /// </summary>
        /// <value>
        /// The byte report.
        /// </value>
        public byte[] bytReport
        {
            get { return _bytReport; }
            set { _bytReport = value; }
        }

        /// <summary>
        /// Gets or sets the name of the report.
        /// </summary>
        /// <value>
        /// The name of the report.
        /// </value>
        public string strReportName
        {
            get { return _strReportName; }
            set { _strReportName = value; }
        }

        /// <summary>
        /// Gets or sets the WPK of the Company.
        /// </summary>
        /// <value>
        /// The WPK of the Company.
        /// </value>
        public int lngWPKCompany
        {
            get { return _intWPKCompany; }
            set { _intWPKCompany = value; }
        }

        public clsPortalReport() { }

        /// <summary>
        /// Each argument is assigned through its matching property, in the order the properties are
        /// declared.
        /// </summary>
        public clsPortalReport(int vintCompanyPK, int vintEmployeePK, PayFrequency venmPayFrequency, int vintStartTaxWM, int vintEndTaxWM, GalneRen.Reports.Enums.ReportType venmReportType, int vintReportID, bool vblnDelete, byte[] vbytReport, string vstrReportName, int vlngWPKCompany)
        {
            lngCompanyPK = vintCompanyPK;
            lngEmployeePK = vintEmployeePK;
            enmPayFrequency = venmPayFrequency;
            lngStartTaxWM = vintStartTaxWM;
            lngEndTaxWM = vintEndTaxWM;
            enmReportType = venmReportType;
            lngReportID = vintReportID;
            blnDelete = vblnDelete;
            bytReport = vbytReport;
            strReportName = vstrReportName;
            lngWPKCompany = vlngWPKCompany;
        }
    }
}
namespace GalneRen.Generic
{
    public class clsMath
    {
        /// <summary>
        /// Determines whether the specified string is a number.
        /// </summary>
        /// <param name="vstr">The string.</param>
        /// <returns>
        ///   <c>true</c> if the specified string is a number; otherwise, <c>false</c>.
        /// </returns>
        public static bool IsNumber(string vstr)
        {
            bool blnIsNumber;
            int intTemp = 0;

            try
            {
                // TryParse uses the current culture and returns false for null, empty or
                // out-of-range text rather than throwing.
                blnIsNumber = (Int32.TryParse(vstr, out intTemp));
            }
            catch (Exception)
            {
                blnIsNumber = false;
            }

            return blnIsNumber;
        }

        /// <summary>
        /// Determines whether the specified string is a double.
        /// </summary>
        /// <param name="vstr">The string.</param>
        /// <returns>
        ///   <c>true</c> if the specified string is a double; otherwise, <c>false</c>.
        /// </returns>
        public static bool IsDouble(string vstr)
        {
            bool blnIsNumber;
            double dblTemp = 0;

            try
            {
                // Uses the current culture, so the accepted decimal and thousands separators
                // follow the machine's settings. Null or empty text gives false.
                blnIsNumber = (Double.TryParse(vstr, out dblTemp));
            }
            catch (Exception)
            {
                blnIsNumber = false;
            }

            return blnIsNumber;
        }

        /// <summary>
        /// Rounds down to nearest penny.
        /// </summary>
        /// <param name="dblNumberToRound">The number to round.</param>
        /// <returns>A number that has been rounded down to two decimal places</returns>
        public static double RoundDownToNearestPenny(double dblNumberToRound)
        {
            double dblRoundDown = 0;

            try
            {
                // This truncates toward zero rather than rounding. For example, 12.349 becomes
                // 12.34 and -1.239 becomes -1.23. The sum is done in decimal so that a value like
                // 0.29 stays 0.29.
                dblRoundDown = (double)(Math.Truncate((decimal)dblNumberToRound * 100) / 100);
            }
            catch (Exception e)
            {
                throw e;
            }

            return dblRoundDown;
        }

        /// <summary>
        /// Determines whether [is whole number] [the specified number].
        /// </summary>
        /// <param name="dblNumber">The number.</param>
        /// <returns>true if [is whole number] [the specified number]; otherwise, false.</returns>
        public static bool IsWholeNumber(double dblNumber)
        {
            bool blnWholeNumber;

            try
            {
                // A value counts as whole when casting it to Int32 leaves it unchanged. For
                // example, 3.0 is true and 3.5 is false.
                blnWholeNumber = (Int32)dblNumber == dblNumber;
            }
            catch (Exception)
            {
                blnWholeNumber = false;
            }

            return blnWholeNumber;
        }

        /// <summary>
        /// Determines whether [is exact half number] [the specified double number].
        /// </summary>
        /// <param name="dblNumber">The number.</param>
        /// <returns>true if [is exact half number] [the specified number]; otherwise, false.</returns>
        public static bool IsExactHalfNumber(double dblNumber)
        {
            bool blnHalfNumber;

            try
            {
                // The remainder test is true for any multiple of 0.5, including whole numbers. For
                // example, 2.5 and 2.0 are true, while 2.25 is false.
                blnHalfNumber = ((dblNumber % 0.5) == 0);
            }
            catch (Exception)
            {
                blnHalfNumber = false;
            }

            return blnHalfNumber;
        }
    }
}
namespace GalneRen.Payroll.Validate
{
    public class clsValidate
    {
        #region Tax Code
        /// <summary>
        /// Validates the tax code.
        /// </summary>
        /// <param name="vstrTaxCode">The tax code.</param>
        /// <param name="vstrTaxYear">The tax year.</param>
        /// <returns>
        /// True if validated false otherwise
        /// </returns>
        /// <exception cref="System.Exception"></exception>
        public bool ValidTaxCode(string vstrTaxCode, string vstrTaxYear)
        {
            // Uses the shared string helpers for Left, Right and IsNumeric checks on the code.
            GalneRen.Generic.clsString myCls = new GalneRen.Generic.clsString();

            Boolean blnValid = true;
            string strValidSuffix = "";
            int intTaxYear = 0;

            try
            {
                // The tax year must start with a four-digit year, such as "2015" from "2015/16". A
                // null or shorter string makes Substring throw, and the catch below rethrows it.
                intTaxYear = Convert.ToInt32(vstrTaxYear.Substring(0, 4));

                // The set of accepted suffix letters depends on the tax year, so the same code can
                // pass in one year and fail in another.
                if (intTaxYear < 2015)
                {
                    strValidSuffix = "LTPVJY";
                }
                else
                {
                    strValidSuffix = "LMNPTY";
                }

                // A single leading "S" is removed before any other check, so "S1250L" is checked
                // as "1250L". The 2 to 7 length limit applies after this removal.
                if (vstrTaxCode.StartsWith("S"))
                {
                    vstrTaxCode = vstrTaxCode.Substring(1);
                }

                // The length is checked on the untrimmed code, but the two-character branch
                // compares the trimmed length.
                if (vstrTaxCode.Length >= 2 && vstrTaxCode.Length <= 7)
                {
                    if (vstrTaxCode.Trim().Length == 2)
                    {
                        blnValid = Valid2CharacterTaxCode(vstrTaxCode, intTaxYear, strValidSuffix);
                    }
                    else
                    {
                        // A code starting with K only needs its last character to be a digit. For
                        // example, "K475" passes.
                        if (vstrTaxCode.StartsWith("K"))
                        {
                            blnValid = myCls.IsNumeric(myCls.Right(vstrTaxCode, 1));
                        }
                        else
                        {
                            // For other codes, the last character must be one of the year's suffix
                            // letters and everything before it must be numeric. For example,
                            // "1250L" becomes "1250" plus "L".
                            if (strValidSuffix.Contains(myCls.Right(vstrTaxCode, 1)))
                            {
                                blnValid = myCls.IsNumeric(myCls.Left(vstrTaxCode, vstrTaxCode.Length - 1));
                            }
                            else
                            {
                                // Codes with no valid suffix pass only when the whole code appears
                                // somewhere in this pipe-separated text, as "CT0" does.
                                blnValid = "CT0|CTI|LTD".Contains(vstrTaxCode);
                            }
                        }
                    }
                }
                else
                {
                    blnValid = false;
                }
            }
            catch (Exception e)
            {
                blnValid = false;
                throw e;
            }

            return blnValid;
        }

        /// <summary>
        /// Valid2s the character tax code.
        /// </summary>
        /// <param name="vstrTaxCode">The TaxCode.</param>
        /// <param name="vintTaxYear">The tax year.</param>
        /// <param name="vstrValidSuffix">The valid suffix.</param>
        /// <returns>
        /// blnIsValid
        /// </returns>
        /// <exception cref="System.Exception"></exception>
        public bool Valid2CharacterTaxCode(string vstrTaxCode, int vintTaxYear, string vstrValidSuffix)
        {
            GalneRen.Generic.clsString myCls = new GalneRen.Generic.clsString();

            Boolean blnIsValid = true;

            try
            {
                // Only two-character codes are judged here. Any other length keeps the starting
                // value of true.
                if (vstrTaxCode.Trim().Length == 2)
                {
                    // The fixed special codes in this list pass without the digit and suffix
                    // checks, apart from the year rule for D1 below.
                    if (!"NT|BR|D0|0T|CT|D1".Contains(vstrTaxCode))
                    {
                        if (vstrTaxCode.StartsWith("K"))
                        {
                            // Two-character K codes, such as "K5", need a digit as the second
                            // character.
                            blnIsValid = myCls.IsNumeric(myCls.Right(vstrTaxCode, 1));
                        }
                        else if (vstrValidSuffix.Contains(myCls.Right(vstrTaxCode, 1)))
                        {
                            // Other two-character codes need a leading digit followed by a suffix
                            // letter for the tax year.
                            blnIsValid = myCls.IsNumeric(myCls.Left(vstrTaxCode, 1));
                        }
                        else
                        {
                            blnIsValid = false;
                        }
                    }
                    else
                    {
                        // D1 is refused for tax years before 2011 and accepted from 2011 on.
                        if (vintTaxYear < 2011 && vstrTaxCode == "D1")
                        {
                            blnIsValid = false;
                        }
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnIsValid;
        }

        /// <summary>
        /// Validates the postcode.
        /// </summary>
        /// <param name="vstrPostcode">The postcode.</param>
        /// <returns></returns>
        /// <exception cref="System.Exception"></exception>
        public bool ValidPostCode(string vstrPostcode)
        {
            bool blnValid = false;

            try
            {
                // The input is upper-cased first, so lower-case postcodes can match. The pattern
                // needs one space between the outward and inward parts. The [A-Z-[QVX]] classes
                // use .NET character-class subtraction to leave out the listed letters.
                blnValid = Regex.IsMatch(vstrPostcode.Trim().ToUpper(), @"^((GIR 0AA)|((([A-Z-[QVX]][0-9][0-9]?)|(([A-Z-[QVX]][A-Z-[IJZ]][0-9][0-9]?)|(([A-Z-[QVX]][0-9][A-HJKSTUW])|([A-Z-[QVX]][A-Z-[IJZ]][0-9][ABEHMNPRVWXY])))) [0-9][A-Z-[CIKMOV]]{2}))$");
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnValid;
        }

        /// <summary>
        /// Valids the email address.
        /// </summary>
        /// <param name="vstrEmailAddress">The email address.</param>
        /// <returns></returns>
        /// <exception cref="System.Exception"></exception>
        public bool ValidEmailAddress(string vstrEmailAddress)
        {
            bool blnValid = true;

            try
            {
                // The local part allows the listed punctuation. Each domain label must start and
                // end with a letter or digit and hold at most 63 characters. A null address makes
                // the regex call throw, and the catch rethrows it.
                blnValid = Regex.IsMatch(vstrEmailAddress, @"^[a-zA-Z0-9.!#$%&'*+/=?^_`{|}~-]+@[a-zA-Z0-9](?:[a-zA-Z0-9-]{0,61}[a-zA-Z0-9])?(?:\.[a-zA-Z0-9](?:[a-zA-Z0-9-]{0,61}[a-zA-Z0-9])?)*$");
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnValid;
        }

        #endregion
    }
}
namespace GalneRen.Pension.Validate
{
    public class clsValidate
    {
        public bool ValidNESTReference(string vstrNESTReference)
        {
            bool blnValid = false;

            try
            {
                // The first test ignores case, but the next one does not, so a reference
                // containing only lower-case "emp" is returned as false.
                if (vstrNESTReference.ToUpper().Contains("EMP"))
                {
                    if (vstrNESTReference.Contains("EMP"))
                    {
                        // A valid reference has exactly 12 characters: "EMP" followed by nine
                        // digits, as in "EMP123456789".
                        if (vstrNESTReference.Length == 12)
                        {
                            blnValid = Regex.IsMatch(vstrNESTReference, @"EMP[0-9][0-9][0-9][0-9][0-9][0-9][0-9][0-9][0-9]");
                        }
                        else
                        {
                            // Length not supported
                        }
                    }
                }
                else
                {
                    // NEST_REference doesnt contain 'EMP'
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnValid;
        }
    }
}
namespace GalneRen.WorkManagement.Validate
{
    class clsValidate
    {
    }
}
namespace GalneRen.Payroll
{
    /// <summary>
    /// Static helpers for default pay periods, tax month labels and payment due dates within a tax
    /// year.
    /// </summary>
    public class clsPayPeriod
    {
        /// <summary>
        /// Returns a default first payperiod according to a pay frequency.
        /// Will do nothing if Pay WM is greater than 0. Use if you can't trust value 
        /// of pay frequency.
        /// </summary>
        /// <param name="rintPayWM">reference - int - pay week month number</param>
        /// <param name="strPayFrequency">string - pay frequency from dropdown</param>
        public static void GetFirstPayPeriodByPayFrequencyWhenPayWMIsZero(ref int rintPayWM, string strPayFrequency)
        {
            try
            {
                // The default is only set when the period is 0. Any value already set, including a
                // negative one, is left as it is.
                if (rintPayWM == 0)
                {
                    // The names must match exactly, including case. Any other text, including
                    // weekly and monthly, falls through to period 1.
                    switch (strPayFrequency)
                    {
                        case "2-weekly":
                            rintPayWM = 2;
                            break;

                        case "4-weekly":
                            rintPayWM = 4;
                            break;

                        // Quarterly, half-yearly and annual pay use month numbers, so their first
                        // period is the last month of the first interval: 3, 6 and 12.
                        case "Quarterly":
                            rintPayWM = 3;
                            break;

                        case "Half-Yearly":
                            rintPayWM = 6;
                            break;

                        case "Annual":
                            rintPayWM = 12;
                            break;

                        default:
                            rintPayWM = 1;
                            break;
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }
        }

        /// <summary>
        /// Gets the tax month abbreviation from month number.
        /// </summary>
        /// <param name="intMonthNumber">The month number.</param>
        /// <param name="strTaxYear">The tax year.</param>
        /// <returns></returns>
        /// <exception cref="System.ArgumentOutOfRangeException">Month number provided is invalid.</exception>
        public static string GetTaxMonthAbbreviationFromMonthNumber(int intMonthNumber, string strTaxYear)
        {
            // Month 1 is April, because the tax year runs from April to March. The tax year string
            // is expected to hold two-digit years, as in "1516". Months 1 to 9 take the first pair
            // and months 10 to 12 take the second pair. For example, month 1 gives "Apr '15" and
            // month 10 gives "Jan '16".
            switch (intMonthNumber)
            {
                case 1:
                    return "Apr '" + strTaxYear.Substring(0, 2);

                case 2:
                    return "May '" + strTaxYear.Substring(0, 2);

                case 3:
                    return "Jun '" + strTaxYear.Substring(0, 2);

                case 4:
                    return "Jul '" + strTaxYear.Substring(0, 2);

                case 5:
                    return "Aug '" + strTaxYear.Substring(0, 2);

                case 6:
                    return "Sep '" + strTaxYear.Substring(0, 2);

                case 7:
                    return "Oct '" + strTaxYear.Substring(0, 2);

                case 8:
                    return "Nov '" + strTaxYear.Substring(0, 2);

                case 9:
                    return "Dec '" + strTaxYear.Substring(0, 2);

                case 10:
                    return "Jan '" + strTaxYear.Substring(2, 2);

                case 11:
                    return "Feb '" + strTaxYear.Substring(2, 2);

                case 12:
                    return "Mar '" + strTaxYear.Substring(2, 2);

                default:
                    // Months outside 1 to 12 throw an exception rather than returning a blank
                    // label.
                    throw new ArgumentOutOfRangeException("Month number provided is invalid.");
            }
        }

        /// <summary>
        /// Gets the Hmrc Payment Due date given month number and fioscal year.
        /// </summary>
        /// <param name="intMonthNumber">The month number.</param>
        /// <param name="strTaxYear">The tax year.</param>
        /// <returns></returns>
        /// <exception cref="System.ArgumentOutOfRangeException">Month number provided is invalid.</exception>
        public static string GetHMRCPaymentDueDateFromMonthNumber(int intMonthNumber, string strTaxYear)
        {
            // The due date is the 22nd of the month after the tax month. With "1516", month 1
            // gives "22/05/2015". Months 9 to 12 roll into the second calendar year, so month 12
            // gives "22/04/2016".
            switch (intMonthNumber)
            {
                case 1:
                    return "22/05/20" + strTaxYear.Substring(0, 2);

                case 2:
                    return "22/06/20" + strTaxYear.Substring(0, 2);

                case 3:
                    return "22/07/20" + strTaxYear.Substring(0, 2);

                case 4:
                    return "22/08/20" + strTaxYear.Substring(0, 2);

                case 5:
                    return "22/09/20" + strTaxYear.Substring(0, 2);

                case 6:
                    return "22/10/20" + strTaxYear.Substring(0, 2);

                case 7:
                    return "22/11/20" + strTaxYear.Substring(0, 2);

                case 8:
                    return "22/12/20" + strTaxYear.Substring(0, 2);

                case 9:
                    return "22/01/20" + strTaxYear.Substring(2, 2);

                case 10:
                    return "22/02/20" + strTaxYear.Substring(2, 2);

                case 11:
                    return "22/03/20" + strTaxYear.Substring(2, 2);

                case 12:
                    return "22/04/20" + strTaxYear.Substring(2, 2);

                default:
                    throw new ArgumentOutOfRangeException("Month number provided is invalid.");
            }
        }
    }
}
namespace GalneRen.Generic
{
    #region clsMessage

    public class clsMessage
    {
        private string _strMessageTitle;
        private string _strMessageLocation;
        private string _strMessageDescription;
        private Enums.MessageType _enmMessageType;
        private string _strURL;

        public clsMessage() { }

        /// <summary>
        /// Gets or sets the message title.
        /// </summary>
        /// <value>
        /// The message title.
        /// </value>
        public string MessageTitle
        {
            get { return _strMessageTitle; }
            set { _strMessageTitle = value; }
        }

        /// <summary>
        /// Gets or sets the message location.
        /// </summary>
        /// <value>
        /// The message location.
        /// </value>
        public string MessageLocation
        {
            get { return _strMessageLocation; }
            set { _strMessageLocation = value; }
        }

        /// <summary>
        /// Gets or sets the message description.
        /// </summary>
        /// <value>
        /// The message description.
        /// </value>
        public string MessageDescription
        {
            get { return _strMessageDescription; }
            set { _strMessageDescription = value; }
        }

        /// <summary>
        /// Gets or sets the type of the message.
        /// </summary>
        /// <value>
        /// The type of the message.
        /// </value>
        public Enums.MessageType MessageType
        {
            get { return _enmMessageType; }
            set { _enmMessageType = value; }
        }

        /// <summary>
        /// Gets or sets the URL.
        /// </summary>
        /// <value>
        /// The url.
        /// </value>
        public string URL
        {
            get { return _strURL; }
            set { _strURL = value; }
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="clsMessage"/> class.
        /// </summary>
        /// <param name="strMessageDescription">The message description.</param>
        /// <param name="enmMessageType">Type of the message.</param>
        public clsMessage(string strMessageDescription, GalneRen.Generic.Enums.MessageType enmMessageType)
        {
            MessageDescription = strMessageDescription;
            MessageType = enmMessageType;
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="clsMessage"/> class.
        /// </summary>
        /// <param name="strMessageTitle">The message title.</param>
        /// <param name="strMessageLocation">The message location.</param>
        /// <param name="strMessageDescription">The message description.</param>
        /// <param name="enmMessageType">Type of the message.</param>
        public clsMessage(string strMessageTitle, string strMessageLocation, string strMessageDescription, GalneRen.Generic.Enums.MessageType enmMessageType)
        {
            MessageTitle = strMessageTitle;
            MessageLocation = strMessageLocation;
            MessageDescription = strMessageDescription;
            MessageType = enmMessageType;
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="clsMessage"/> class.
        /// </summary>
        /// <param name="strMessageTitle">The message title.</param>
        /// <param name="strMessageLocation">The message location.</param>
        /// <param name="strMessageDescription">The message description.</param>
        /// <param name="enmMessageType">Type of the message.</param>
        /// <param name="strURL">The URL.</param>
        public clsMessage(string strMessageTitle, string strMessageLocation, string strMessageDescription, GalneRen.Generic.Enums.MessageType enmMessageType, string strURL)
        {
            MessageTitle = strMessageTitle;
            MessageLocation = strMessageLocation;
            MessageDescription = strMessageDescription;
            MessageType = enmMessageType;
            URL = strURL;
        }
    }
    #endregion

    #region clsEnumConversion

    /// <summary>
    /// Turns enum values into the fixed text constants used elsewhere. Each method returns false
    /// when a value has no mapping.
    /// </summary>
    public class clsEnumConversion
    {
        /// <summary>
        /// Gets the notification type constant from enum.
        /// </summary>
        /// <param name="venmNotificationType">Type of the venm notification.</param>
        /// <param name="rstrNotificationType">Type of the rstr notification.</param>
        /// <returns></returns>
        public bool GetNotificationTypeConstantFromEnum(Enums.NotificationType venmNotificationType, ref string rstrNotificationType)
        {
            bool blnEnumConverted = true;

            // Values not listed leave the ref string unchanged and return false.
            switch (venmNotificationType)
            {
                case Enums.NotificationType.Information:
                    rstrNotificationType = "Information";
                    break;


                case Enums.NotificationType.Reminder:
                    rstrNotificationType = "Reminder";
                    break;


                case Enums.NotificationType.Message:
                    rstrNotificationType = "Message";
                    break;


                case Enums.NotificationType.Upload:
                    rstrNotificationType = "Upload";
                    break;


                case Enums.NotificationType.Warning:
                    rstrNotificationType = "Warning";
                    break;


                default:
                    blnEnumConverted = false;
                    break;
            }

            return blnEnumConverted;
        }

        /// <summary>
        /// Gets the file extension from enum.
        /// </summary>
        /// <param name="venmFileExtension">The venm file extension.</param>
        /// <param name="rstrFileExtension">Extension of the rstr file.</param>
        /// <returns></returns>
        public bool GetFileExtensionFromEnum(Enums.FileExtension venmFileExtension, ref string rstrFileExtension)
        {
            bool blnEnumConverted = true;

            try
            {
                switch (venmFileExtension)
                {
                    case Enums.FileExtension.XML:
                        rstrFileExtension = "xml";
                        break;


                    case Enums.FileExtension.JSON:
                        rstrFileExtension = "json";
                        break;


                    case Enums.FileExtension.PDF:
                        rstrFileExtension = "pdf";
                        break;


                    case Enums.FileExtension.TXT:
                        rstrFileExtension = "txt";
                        break;


                    case Enums.FileExtension.CSV:
                        rstrFileExtension = "csv";
                        break;

                    case Enums.FileExtension.XLS:
                        rstrFileExtension = "xls";
                        break;


                    // Unlike the other conversions, an unknown value clears the ref string to
                    // empty as well as returning false.
                    default:
                        rstrFileExtension = "";
                        blnEnumConverted = false;
                        break;
                }
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnEnumConverted;
        }

        /// <summary>
        /// Gets the amount type constant from enum.
        /// </summary>
        /// <param name="venmAmountType">Type of the amount.</param>
        /// <param name="rstrAmountType">Type of the rstr amount.</param>
        /// <returns></returns>
        public bool GetAmountTypeConstantFromEnum(GalneRen.Generic.Enums.AmountType venmAmountType, ref string rstrAmountType)
        {
            bool blnEnumConverted = true;

            switch (venmAmountType)
            {
                case Enums.AmountType.None:
                    rstrAmountType = "None";
                    break;


                case Enums.AmountType.Value:
                    rstrAmountType = "Value";
                    break;


                case Enums.AmountType.Rate:
                    rstrAmountType = "Rate";
                    break;


                // SystemRate produces the same text as Rate, so the text alone cannot tell them
                // apart.
                case Enums.AmountType.SystemRate:
                    rstrAmountType = "Rate";
                    break;


                default:
                    blnEnumConverted = false;
                    break;
            }

            return blnEnumConverted;
        }

        /// <summary>
        /// Casts the enum to key generic data alpha.
        /// </summary>
        /// <param name="venm">The venm.</param>
        /// <returns></returns>
        /// <exception cref="System.Exception"></exception>
        public static GalneRen.clsGeneric.clsGenericKeyDataAlphaID CastEnumToKeyGenericDataAlpha(System.Enum venm)
        {
            Boolean blnConverted = true;
            GalneRen.clsGeneric.clsGenericKeyDataAlphaID pobjGenericKeyDataAlphaID;

            try
            {
                // Convert.ToInt32 gives the enum's underlying numeric value, which is paired with
                // its member name. A value outside the Int32 range throws, and the catch rethrows
                // it.
                pobjGenericKeyDataAlphaID = new GalneRen.clsGeneric.clsGenericKeyDataAlphaID(Convert.ToInt32(venm), venm.ToString());
            }
            catch (Exception e)
            {
                throw e;
            }

            return pobjGenericKeyDataAlphaID;
        }
    }

    #endregion
}
