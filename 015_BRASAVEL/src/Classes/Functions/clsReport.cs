/*
 * Builds the file name for a report's PDF from a configured format string. GetPDFFileName gets the
 * pay frequency abbreviation and, through GetReportName, the report's name, which selects the
 * format from clsConfiguration. The format is filled in two passes: GetDefaultPDFFileFormat
 * handles the employee, company, staff number and report name, then ParseFileName replaces the
 * remaining bracketed placeholders from the list that PopulatePlaceholderKeyValuePairs returns.
 * Characters not allowed in file names become "-", and ".pdf" is added last.
 */
#region Imports

using System;
using System.Collections.Generic;
using BRASAVEL;
using DORVAVO.Datasets.Standard;

#endregion

namespace BRASAVEL.Classes.Functions
{
    public class clsReport
    {
        #region Functions (Static)

        /// <summary>
        /// Returns the placeholder-to-value pairs that ParseFileName uses. Each key is written in
        /// square brackets exactly as it appears in a format string. Passed-in values go in
        /// unchanged, so a null argument gives a pair with a null value.
        /// </summary>
        public static List<KeyValuePair<string, string>> PopulatePlaceholderKeyValuePairs(string strCompanyRef,
                                                                                          string strCompanyName,
                                                                                          string strEmployeeName,
                                                                                          string strStaffNo,
                                                                                          string strReportName,
                                                                                          string strFrequencyCode,
                                                                                          string strStartTaxPeriod,
                                                                                          string strEndTaxPeriod)
        {
            List<KeyValuePair<string, string>> collection = new List<KeyValuePair<string, string>>();

            try
            {
                // Read once so that [Year], [Month], [Day] and [Time] all come from the same
                // instant. This is local time, not UTC.
                DateTime dtmDateTimeNow = DateTime.Now;

                // Add passed in values
                collection.Add(new KeyValuePair<string, string>("[CompanyName]", strCompanyName));
                collection.Add(new KeyValuePair<string, string>("[CompanyRef]", strCompanyRef));
                collection.Add(new KeyValuePair<string, string>("[EmployeeName]", strEmployeeName));
                collection.Add(new KeyValuePair<string, string>("[StaffNo]", strStaffNo));
                collection.Add(new KeyValuePair<string, string>("[ReportName]", strReportName));
                collection.Add(new KeyValuePair<string, string>("[FrequencyCode]", strFrequencyCode));
                collection.Add(new KeyValuePair<string, string>("[StartTaxPeriod]", strStartTaxPeriod));
                collection.Add(new KeyValuePair<string, string>("[EndTaxPeriod]", strEndTaxPeriod));

                // Add generated values
                collection.Add(new KeyValuePair<string, string>("[Year]", dtmDateTimeNow.ToString("yyyy")));
                collection.Add(new KeyValuePair<string, string>("[Month]", dtmDateTimeNow.ToString("MM")));
                collection.Add(new KeyValuePair<string, string>("[Day]", dtmDateTimeNow.ToString("dd")));
                // This is 24-hour time with a hyphen in place of a colon, so 14:07 gives "14-07"
                // and no colon enters the name.
                collection.Add(new KeyValuePair<string, string>("[Time]", dtmDateTimeNow.ToString("HH-mm")));

                // Add constant values
                collection.Add(new KeyValuePair<string, string>("[TaxYear]", "1718"));
            }
            catch (Exception)
            {
                throw;
            }

            return collection;
        }

        /// <summary>
        /// The steps run in a fixed order, and each takes the string the previous one produced. So
        /// the specific placeholders are converted before the general pass, and the
        /// invalid-character replacement sees the values already substituted.
        /// </summary>
        public static string GetPDFFileName(int lngPKCompany,
                                            string strCompanyRef,
                                            string strCompanyName,
                                            int lngPKEmployee,
                                            string strEmployeeName,
                                            string strStaffNo,
                                            int intReportID,
                                            GalneRen.Payroll.Enums.PayFrequency lngenmPayFrequency,
                                            string strStartTaxPeriod,
                                            string strEndTaxPeriod)
        {

            string strFileName = "";
            string strPayFrequencyAbbreviation = "";
            string strReportName = "";

            BRASAVEL.clsReport objReport = new BRASAVEL.clsReport();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            dstReport.tblReportDataTable rdtReport = new dstReport.tblReportDataTable();

            List<KeyValuePair<string, string>> placeholderKeyValuePairsCollection = new List<KeyValuePair<string,string>>();

            try
            {
                ////Get Pay Frequency Abbreviation
                objLUPayFrequency.GetPayFrequencyAbbreviationFromEnum(lngenmPayFrequency, ref strPayFrequencyAbbreviation);

                ////Get Report Name
                strReportName = GetReportName(intReportID);

                // Get Filename Format String
                strFileName = clsConfiguration.GetPDFFileNameFormatByReportName(strReportName);

                // Populate Placeholder KeyValuePairs Collection
                placeholderKeyValuePairsCollection = PopulatePlaceholderKeyValuePairs(strCompanyRef, 
                                                                                      strCompanyName, 
                                                                                      strEmployeeName, 
                                                                                      strStaffNo, 
                                                                                      strReportName, 
                                                                                      strPayFrequencyAbbreviation, 
                                                                                      strStartTaxPeriod, 
                                                                                      strEndTaxPeriod);

                // Convert Specific Placeholders
                // Company Ref
                // Staff No
                // Report Name
                strFileName = GalneRen.Generic.clsIO.GetDefaultPDFFileFormat(strFileName, lngPKEmployee, lngPKCompany, strEmployeeName, strStaffNo, strReportName);

                // Parse the remaining File Format Placeholders
                strFileName = GalneRen.Generic.clsStringStatic.ParseFileName(strFileName, placeholderKeyValuePairsCollection);

                // Remove invalid characters
                strFileName = GalneRen.Generic.clsStringStatic.ReplaceInvalidCharactersInFileName(strFileName, "-");

                // Append dot pdf
                strFileName = GalneRen.Generic.clsIO.AppendFileExtension(strFileName, ".pdf");
            }
            catch(Exception)
            {
                throw;
            }

            return strFileName;
        }

        /// <summary>
        /// Looks the report up by number and returns its stored name from the first row. Any report
        /// flagged as a payslip is named "Payslip" whatever its stored name. Returns "" when
        /// GetReportByReportNumber reports failure.
        /// </summary>
        private static string GetReportName(int intReportID)
        {
            string strReportName = "";

            BRASAVEL.clsReport objReport = new BRASAVEL.clsReport();

            dstReport.tblReportDataTable rdtReport = new dstReport.tblReportDataTable();


            try
            {
                if (objReport.GetReportByReportNumber(intReportID, ref rdtReport))
                {
                    // Only the first row is read, since the lookup is by report number.
                    strReportName = rdtReport[0].strReportName;

                    if (rdtReport[0].blnPayslipReport == true)
                    {
                        strReportName = "Payslip";
                    }
                }
            }
            catch (Exception)
            {
                throw;
            }

            return strReportName;
        }

        #endregion
    }
}
