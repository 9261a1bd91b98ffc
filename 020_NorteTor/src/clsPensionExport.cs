/*
 * Turns payroll pension data into comma-separated export files for several pension providers, with
 * one public method per file layout. Each method appends lines to the caller's rlsFile and error
 * or warning entries to rlsBLLMessage, and returns false once any error has been recorded. Every
 * export follows the same path: look up the company row, settle on a pay reference period, fill a
 * vwPensionExport table through a clsPensionFund query, then validate and format each row into
 * fields joined with commas in a fixed column order. The four ExportPeoplesPension methods get
 * their pay reference period from GeneratePeoplesPensionHeader, which must run before the data
 * query because it supplies those dates by ref; they finish with GeneratePeoplesPensionTrailer and
 * a running figure. The other exports work out the period themselves where they need one and write
 * only a column heading line followed by detail lines.
 */
using System;
using System.Data;
using System.Collections.Generic;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using BRASAVEL;
using DORVAVO.Datasets;
using GalneRen.Pensions.EnumConversion;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using GalneRen.Payroll;
using GalneRen.Payroll.Enums;
using GalneRen.AutoEnrolment.Enums;
using PayFrequency = GalneRen.Payroll.Enums.PayFrequency;
using clsEnumConversion = GalneRen.Pensions.EnumConversion.clsEnumConversion;

namespace NorteTor
{
	//abbreviations used in the doc comments:
	//nb:nullable
	//enm:enumerator
	//dbl:double
	//str:string
	//dtm:date
	//blnReturn:boolean (Passed by reference)
	//intReturn:integer (Passed by reference)
	//decReturn:decimal (Passed by reference)
	//lngReturn:long (Passed by reference)
	//rReturn:represents an argument passed by reference
	//vasaParam:variable array of strings as a parameter type
	//obj:objects
	//dst:typed DataSet
	//pstr:placeholder followed by a PascalCase string
	//FK:foreign key
	//xml:xml document

	//examples:
	//nb_strName:nullable string named strName
	//nb_enmAgreement_FK:nullable enumerator named enmAgreement_FK
	//rstrSortString:string, passedByReference with a name of strSortstring

	public class clsPensionExport
	{
        /// <summary>
        /// File Format
        /// CompanyData (Header)
        /// Title, Gender, Forename 1, Forename 2, Surname, Date of Birth, National Insurance Number, Unique Identifier, Address 1, Address 2, Address 3, Address 4, Address 5, Home Phone Number, Mobile Phone Number, Personal Email Address, Date Employment Started, Starter/Leaver Flag
        ///     Employment Ended, AE Worker Group, AE Status, AE Date, Scheme Join Date, Opt Out Date, Opt In Date, Total Earnings Per PRP, Pensionable Earnings Per PRP, Employer Pension Contribution,
        ///     Employee Pension Contribution, Missing/Partial Pension Code, EAC/ELC Premium
        /// PensionData (Detail Lines)
        /// 
        /// HeaderFooter (Footer)
        /// </summary>
        public bool ExportPeoplesPensionFullAssessByPeoples(
                                                  int vlngFKCompany,
                                                  int vlngFKPensionFund,
                                                  int vlngFKLUPayFrequency,
                                                  int vlngPayWM,
                                                  bool blnUseStaffNumberAsUniqueID,
                                                  bool blnExportAllPensions,
                                                  ref List<string> rlsFile,
                                                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Builds the 34-column layout from the employees of one fund, or of the company's
            // matching fund when blnExportAllPensions is set. blnReturn starts true and is only
            // ever lowered. A validation error on one employee does not stop the loop, so one run
            // reports every problem in rlsBLLMessage while rlsFile still receives every line that
            // could be built. The caller must therefore check the return value before using the
            // file.
            bool blnReturn = true;
            // Cleared at the top of every row. Once a leaving, opt-out or exclusion test sets it,
            // the row is still processed to the end, but its detail line is not added to rlsFile.
            bool blnSkip = false;
            // These receive the two parts produced by GetForenameSplit. They are declared outside
            // the loop and each call overwrites them, so they need no reset per row.
            string strForenameOne = "";
            string strForenameTwoEtc = "";
            int intCount_Address = 0;
            // Pay reference period bounds, written only by GeneratePeoplesPensionHeader and only
            // when it succeeds. If the header fails they stay at DateTime.MinValue, but blnReturn
            // is then already false and the data section is not entered.
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;
            // Holds the employee figure for the current row, the sum of dblMPEE and
            // dblEmpAVCValue, so one value both fills the column and feeds the running total.
            double dblAnnualContributionValue = 0;

            // Every helper is created fresh inside the call and none is stored, so separate calls
            // share no state through this class.
            clsPensionHelper objPensionHelper = new clsPensionHelper();
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();
            clsEnumConversion objEnumConversion = new clsEnumConversion();
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();

            // Filled by one of the clsPensionFund export queries further down. Each typed row
            // supplies every field the loop reads. The table's row count decides between writing
            // detail lines plus a trailer and issuing the no-records warning.
            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();
            dstPensionFund.tblPensionFundDataTable dtbl_tblPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtbl_tblAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            // Gives drw_tblCompany a row object before the company lookup, so the message code
            // that reads strCompanyName has something to read. It is replaced by row 0 of the
            // fetched table when GetCompanyRow succeeds.
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();
            // Reused as the ref target for GetMostRecentAutoEnrolHistoryRowByFKEmployee. Each
            // successful lookup overwrites it with that employee's latest history row.
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drw_tblAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtbl_tblAutoEnrolHistory.NewRow();


            string strFileHeader = "";
            string strFileLine = "";
            string strTitle = "";
            string strRecordType = "";
            string strGender = "";
            string strForenames = "";
            string strForenameTwo = "";
            string strSurname = "";
            string strDOB = "";
            string strNINumber = "";
            string strEmployeeSchemeRef = "";
            string strAddressLine1 = "";
            string strAddressLine2 = "";
            string strAddressLine3 = "";
            string strAddressLine4 = "";
            string strAddressLine5 = "";
            string strHomePhoneNumber = "";
            string strMobilePhoneNumber = "";
            string strPersonalEmailAddress = "";
            string strDateOfEmployment = "";
            string strStartLeaveFlag = "";
            string strEmploymentEnded = "";
            string strAEWorkerGroup = "";
            string strAEStatus = "";
            string strAEDate = "";
            string strSchemeJoinDate = "";
            string strOptOutDate = "";
            string strOptInDate = "";
            // Money columns start as "0.00" rather than empty, so an amount that is not set, or
            // that belongs to another pay period, still appears as an explicit zero.
            string strTotalEarningsPerPRP = "0.00";
            string strPensionableEarningsPerPRP = "0.00";
            string strContributionEmployer = "0.00";
            string strContributionEmployee = "0.00";
            string strMissingPartialCode = "";
            string strEACELCPremium = "0.00";
            // Never given any other value in this method, so the Date AE Information Received
            // column is always empty.
            string strDateAEInformationReceived = "";
            string strDeferralDate = "";
            string strFileTrailer = "";
            // Running sum of the employer and employee amounts added inside the loop. It is not
            // reset per row and becomes the money figure on the trailer line.
            double dblContributionsTotal = 0;

            try
            {

                // In all-pensions mode, the fund key from the caller is replaced by the first fund
                // the lookup returns for the company under the fixed beneficiary description. Only
                // row 0 is used, so further matching funds never reach the header. A failed lookup
                // lowers blnReturn, but the header is still attempted with the original key.
                if (blnExportAllPensions)
                {
                    if (objPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("People's Pension", vlngFKCompany, ref dtbl_tblPensionFund))
                    {
                        vlngFKPensionFund = dtbl_tblPensionFund[0].lngPKPensionFund;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }

                // "FL" is the file type written as the header's last value, and 29 is the number
                // of trailing commas. Five header values plus 29 commas give 34 comma-separated
                // fields, the same width as the column heading line. On success the call also
                // hands back the pay reference period used by every date test in the loop.
                if (GeneratePeoplesPensionHeader(vlngFKCompany, vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, "FL", 29, ref strFileHeader, ref dtmPRPStart, ref dtmPRPEnd, ref rlsBLLMessage))
                {
                    rlsFile.Add(strFileHeader);
                }
                else
                {
                    blnReturn = false;
                }


                // Column heading line. Its 34 names fix the order in which the detail line is
                // joined further down. Adding or moving a field means changing both places as well
                // as the header and trailer comma counts.
                strFileLine = "Record Type,Title,Gender,Forename 1,Forename 2,Surname,Date of Birth,National Insurance Number,Unique Identifier,Address 1,Address 2,Address 3,Address 4,Address 5,Home Phone Number,Mobile Phone Number,Personal Email Address,Date Employment Started,Starter/Leaver Flag,Employment Ended,AE Worker Group,AE Status,AE Date,Scheme Join Date,Opt Out Date,Opt In Date,Total Earnings Per PRP,Pensionable Earnings Per PRP,Employer Pension Contribution,Employee Pension Contribution,Missing/Partial Pension Code,EAC/ELC Premium,Date AE Information Received,Deferral Date";

                rlsFile.Add(strFileLine);

                // The company row is used only for its name in messages. If the company cannot be
                // found, the error is recorded and, because blnReturn is now false, no data rows
                // are read.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;

                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));
                }

                #region Data

                // Data rows are read only when the fund lookup, the header and the company lookup
                // all succeeded. Otherwise the file holds at most the header and the column
                // heading line.
                if (blnReturn)
                {
                    if (blnExportAllPensions)
                    {
                        // The all-pensions query selects by the literal beneficiary type 4 and the
                        // company; the other query selects by the single fund key. Both also
                        // filter by pay frequency and the vlngPayWM period. Their return values
                        // are ignored, so an empty result is caught by the row count just below.
                        objPensionFund.GetPensionExportAllContributionsByBeneficiaryTypeAndCompany(4, vlngFKCompany, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport);
                    }
                    else
                    {
                        objPensionFund.GetPensionExportAllEmployeesByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport);
                    }
                    
                    // With no rows, the method returns false with a warning and writes no trailer,
                    // leaving the file as the header plus the column heading.
                    if (dtbl_vwPensionExport.Rows.Count > 0)
                    {
                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            // Every field variable is declared outside the loop, so each must be
                            // cleared here. Without this, an optional field left blank for one
                            // employee would repeat the previous employee's value.
                            blnSkip = false;
                            intCount_Address = 0;
                            strFileLine = "";
                            strRecordType = "";
                            strTitle = "";
                            strGender = "";
                            strForenames = "";
                            strForenameTwo = "";
                            strSurname = "";
                            strDOB = "";
                            strNINumber = "";
                            strEmployeeSchemeRef = "";
                            strAddressLine1 = "";
                            strAddressLine2 = "";
                            strAddressLine3 = "";
                            strAddressLine4 = "";
                            strAddressLine5 = "";
                            strHomePhoneNumber = "";
                            strMobilePhoneNumber = "";
                            strPersonalEmailAddress = "";
                            strDateOfEmployment = "";
                            strStartLeaveFlag = "";
                            strEmploymentEnded = "";
                            strAEWorkerGroup = "";
                            strAEStatus = "";
                            strAEDate = "";
                            strSchemeJoinDate = "";
                            strOptOutDate = "";
                            strOptInDate = "";
                            strTotalEarningsPerPRP = "0.00";
                            strPensionableEarningsPerPRP = "0.00";
                            strContributionEmployer = "0.00";
                            strContributionEmployee = "0.00";
                            strMissingPartialCode = "";
                            strEACELCPremium = "0.00";
                            strDateAEInformationReceived = "";
                            strDeferralDate = "";

                            // "D" marks a detail record, alongside "H" for the header and "T" for
                            // the trailer built by the helper methods.
                            strRecordType = "D";

                            // An empty title is left blank without any message. A non-empty title
                            // that matches one of the six accepted titles, in any case, is kept in
                            // its original casing, so "MRS" stays "MRS". Anything else, such as
                            // "Prof", becomes "Ms" when lngGender is 1 and "Mr" for any other
                            // value.
                            if (pensionRow.strTitle != "")
                            {
                                if (pensionRow.strTitle.ToLower() == "mr" || pensionRow.strTitle.ToLower() == "mrs" || pensionRow.strTitle.ToLower() == "miss" || pensionRow.strTitle.ToLower() == "ms" || pensionRow.strTitle.ToLower() == "dr" || pensionRow.strTitle.ToLower() == "sir")
                                {
                                    strTitle = pensionRow.strTitle;
                                }
                                else
                                {
                                    if (pensionRow.lngGender == 1)
                                    {
                                        strTitle = "Ms";
                                    }
                                    else
                                    {
                                        strTitle = "Mr";
                                    }

                                    // This is only a warning and does not lower blnReturn, so a
                                    // defaulted title never makes the export fail on its own.
                                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Title", drw_tblCompany.strCompanyName, "An invalid title has been provided for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " a gender based default will be used.", clsEnum.enmMessageType.Warning)); 
                                }
                            }

                            // lngGender 1 maps to "F", and every other value, including unexpected
                            // codes, maps to "M".
                            if (pensionRow.lngGender == 1)
                            {
                                strGender = "F";
                            }
                            else
                            {
                                strGender = "M";
                            }

                            // Splits the stored forenames through the two ref strings, which then
                            // fill the Forename 1 and Forename 2 columns.
                            objString.GetForenameSplit(pensionRow.strForenames, ref strForenameOne, ref strForenameTwoEtc);

                            // Forename 1 is mandatory. An empty first part records an error that
                            // names only the employee key, and the row is still written with a
                            // blank forename.
                            if (strForenameOne != "")
                            {
                                strForenames = objString.TruncateString(strForenameOne, 30);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Forename Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));
                            }

                            // Forename 2 is optional, so an empty remainder is written as a blank
                            // column without any message.
                            strForenameTwo = objString.TruncateString(strForenameTwoEtc, 30);

                            // The surname is cut to 45 characters and must then still be at least
                            // two characters long: "Li" passes, while "O" gives Surname Invalid.
                            // An empty surname gives Surname Missing instead.
                            if (pensionRow.strSurname != "")
                            {
                                strSurname = objString.TruncateString(pensionRow.strSurname, 45);

                                if (strSurname.Length < 2)
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Surname Invalid", drw_tblCompany.strCompanyName, "The surname for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " is less than 2 characters.", clsEnum.enmMessageType.Error));
                                }
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Surname Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));
                            }

                            // The date of birth is written only when it is later than the shared
                            // default column value. Otherwise the column stays blank and, in this
                            // layout, no error is raised.
                            if (pensionRow.dtmDOB > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDOB = pensionRow.dtmDOB.ToString("dd/MM/yyyy");
                            }

                            // The NI number is copied unchanged and untruncated. A missing one
                            // just leaves the column blank.
                            if (pensionRow.strNINumber != "")
                            {
                                strNINumber = pensionRow.strNINumber;
                            }
                            else
                            {
                                strNINumber = "";
                            }

                            // The Unique Identifier column holds either the staff number, which
                            // must then be present, or the IRPR number cut to 50 characters. In
                            // the second case an empty IRPR number is written without any error.
                            if (blnUseStaffNumberAsUniqueID)
                            {
                                if (pensionRow.strStaffNo != "")
                                {
                                    strEmployeeSchemeRef = pensionRow.strStaffNo;
                                }
                                else
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Staff Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no staff number for unique identifier.", clsEnum.enmMessageType.Error));
                                }
                            }
                            else
                            {
                                strEmployeeSchemeRef = objString.TruncateString(pensionRow.strIRPRNumber, 50);
                            }

                            if (pensionRow.strAddress1 != "")
                            {
                                strAddressLine1 = objString.TruncateString(pensionRow.strAddress1, 50);

                                strAddressLine1 = strAddressLine1.Replace(",", " ");
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Address Line 1", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Address Line 1.", clsEnum.enmMessageType.Error));
                            }

                            // Each optional address part that is present is cut to 50 characters,
                            // has its commas replaced and adds one to intCount_Address.
                            if (pensionRow.strAddress2 != "")
                            {
                                strAddressLine2 = objString.TruncateString(pensionRow.strAddress2, 50);
                                strAddressLine2 = strAddressLine2.Replace(",", " ");

                                intCount_Address += 1;
                            }

                            if (pensionRow.strAddress3 != "")
                            {
                                strAddressLine3 = objString.TruncateString(pensionRow.strAddress3, 50);
                                strAddressLine3 = strAddressLine3.Replace(",", " ");

                                intCount_Address += 1;
                            }

                            if (pensionRow.strAddress4 != "")
                            {
                                strAddressLine4 = objString.TruncateString(pensionRow.strAddress4, 50);
                                strAddressLine4 = strAddressLine4.Replace(",", " ");

                                intCount_Address += 1;
                            }

                            // The postcode fills the Address 5 column and is cut to 25 characters
                            // rather than 50.
                            if (pensionRow.strPostcode != "")
                            {
                                strAddressLine5 = objString.TruncateString(pensionRow.strPostcode, 25);
                                strAddressLine5 = strAddressLine5.Replace(",", " ");

                                intCount_Address += 1;
                            }

                            if (intCount_Address < 2)
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Insufficent Address Information", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " must have 3 lines of address including postcode.", clsEnum.enmMessageType.Error));
                            }
                            // Only numbers longer than two characters are used, and each goes into
                            // exactly one column. A number starting "07" fills Mobile Phone Number
                            // and any other fills Home Phone Number, both cut to 20 characters.
                            if (pensionRow.strPhoneNumber.Length > 2)
                            {
                                if (pensionRow.strPhoneNumber.Substring(0, 2) == "07")
                                {
                                    strMobilePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 20);
                                }
                                else
                                {
                                    strHomePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 20);
                                }
                            }
                            // The email address is optional and cut to 75 characters.
                            if (pensionRow.strEmailAddress != "")
                            {
                                strPersonalEmailAddress = objString.TruncateString(pensionRow.strEmailAddress, 75);
                            }
                            // The employment start date is written only when it is later than the
                            // default column value. A missing one is not an error in this layout.
                            if (pensionRow.dtmJoinDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDateOfEmployment = pensionRow.dtmJoinDate.ToString("dd/MM/yyyy");
                            }
                            // The starter flag needs the join date strictly inside the pay
                            // reference period. A join date equal to the first or last bound does
                            // not set "NS".
                            if (pensionRow.dtmJoinDate > dtmPRPStart && pensionRow.dtmJoinDate < dtmPRPEnd)
                            {
                                strStartLeaveFlag = "NS";
                            }
                            // A leave date strictly inside the period sets "LS" and overwrites any
                            // "NS" set just above, so someone who joined and left in the same
                            // period is reported as a leaver.
                            if (pensionRow.dtmLeaveDate > dtmPRPStart && pensionRow.dtmLeaveDate < dtmPRPEnd)
                            {
                                strStartLeaveFlag = "LS";
                            }
                            else if (pensionRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE && pensionRow.dtmLeaveDate < dtmPRPStart && pensionRow.dblMPEE == 0 && pensionRow.dblMPER == 0)
                            {
                                // A leaver from before this period whose row has no employee and
                                // no employer contribution is left out of the file. A leaver who
                                // still has a contribution in the row stays in.
                                blnSkip = true;
                            }

                            // The AE worker group is mandatory and cut to 40 characters. Any
                            // non-empty text is accepted here.
                            if (pensionRow.strAEGroup != "")
                            {
                                strAEWorkerGroup = objString.TruncateString(pensionRow.strAEGroup, 40);
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("AE Worker Group missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " does not have an AE Worker Group defined.", clsEnum.enmMessageType.Error));
                            }

                            // The numeric category is cast to AutoEnrolmentCategory, and the
                            // helper writes the matching status text into strAEStatus by ref.
                            objPensionHelper.ConvertAECategoryToPeoplesPension((AutoEnrolmentCategory)pensionRow.lngAECategory, ref strAEStatus);

                            // The category-based status is replaced when the employee is already
                            // in a qualifying scheme, and otherwise when a contractual enrolment
                            // date is set. If both apply, the first test wins.
                            if (pensionRow.blnAlreadyInQualifyingScheme)
                            {
                                strAEStatus = "Already in Qualifying Scheme";
                            }
                            else if (pensionRow.dtmContractualEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strAEStatus = "Contractual Enrolment";
                            }

                            // An AE date is produced only for rows with an active AE pension for
                            // which a history row is found. When the history lookup fails, the
                            // date is cleared.
                            if (pensionRow.blnActiveAEPension)
                            {
                                if (objAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(pensionRow.lngPKEmployee, ref drw_tblAutoEnrolHistory))
                                {
                                    // When the join date is later than the history row's type
                                    // date, the join date is written; otherwise the value comes
                                    // from the export row's own dtmTypeDate.
                                    if (pensionRow.dtmJoinDate > drw_tblAutoEnrolHistory.dtmTypeDate)
                                    {
                                        strAEDate = pensionRow.dtmJoinDate.ToString("dd/MM/yyyy");
                                    }
                                    else
                                    {
                                        strAEDate = pensionRow.dtmTypeDate.ToString("dd/MM/yyyy");
                                    }
                                }
                                else
                                {
                                    strAEDate = "";    
                                }
                            }

                            // Category value 1 writes the opt-in enrolment date into Scheme Join
                            // Date, and category value 2 further down writes the same source date
                            // into Opt In Date. Rows with any other category leave both blank.
                            if (pensionRow.lngAECategory == 1)
                            {
                                if (pensionRow.dtmOptInEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strSchemeJoinDate = pensionRow.dtmOptInEnrolment.ToString("dd/MM/yyyy");
                                }
                            }

                            // An opt-out dated before the period start keeps the row out of the
                            // file. An opt-out on or after the period start is written as the Opt
                            // Out Date.
                            if (pensionRow.dtmJobholderOptOut > clsDefaultColumnValues.dtm_DEFAULT_VALUE && pensionRow.dtmJobholderOptOut < dtmPRPStart)
                            {
                                blnSkip = true;
                            }
                            else if (pensionRow.dtmJobholderOptOut > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strOptOutDate = pensionRow.dtmJobholderOptOut.ToString("dd/MM/yyyy");
                            }

                            if (pensionRow.lngAECategory == 2)
                            {
                                if (pensionRow.dtmOptInEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strOptInDate = pensionRow.dtmOptInEnrolment.ToString("dd/MM/yyyy");
                                }
                            }

                            // Earnings and contributions are written only when the row's pay
                            // period equals the one requested. A row for another period keeps the
                            // "0.00" defaults, adds nothing to the trailer total and gets a blank
                            // Missing/Partial code, but is still written.
                            if (pensionRow.lngPayWM == vlngPayWM)
                            {
                                if (pensionRow.dblQualifyingEarnings > 0)
                                {
                                    // Amounts use the pattern "################0.00": two
                                    // decimals, at least one integer digit and no thousands
                                    // separator. So 1234.5 becomes "1234.50" and 0.456 becomes
                                    // "0.46"; zero or negative values are written as the literal
                                    // "0.00".
                                    strTotalEarningsPerPRP = pensionRow.dblQualifyingEarnings.ToString("################0.00");
                                }
                                else
                                {
                                    strTotalEarningsPerPRP = "0.00";
                                }

                                // Pensionable earnings follow the same rule as total earnings: a
                                // positive value is formatted to two decimals and anything else
                                // becomes "0.00".
                                if (pensionRow.dblEePensionablePay > 0)
                                {
                                    strPensionableEarningsPerPRP = pensionRow.dblEePensionablePay.ToString("################0.00");
                                }
                                else
                                {
                                    strPensionableEarningsPerPRP = "0.00";
                                }

                                // A positive employer amount is both written and added to the
                                // trailer total. A zero or negative amount adds nothing.
                                if (pensionRow.dblMPER > 0)
                                {
                                    strContributionEmployer = pensionRow.dblMPER.ToString("################0.00");

                                    dblContributionsTotal = dblContributionsTotal + pensionRow.dblMPER;
                                }
                                else
                                {
                                    strContributionEmployer = "0.00";
                                }

                                // The employee column combines the ordinary employee contribution
                                // with the AVC amount. dblMPEE 50.25 and dblEmpAVCValue 10 give
                                // "60.25", and 60.25 joins the running total; with an employer
                                // amount of 75, this row adds 135.25 in all.
                                if (pensionRow.dblMPEE > 0 || pensionRow.dblEmpAVCValue > 0)
                                {
                                    dblAnnualContributionValue = pensionRow.dblMPEE + pensionRow.dblEmpAVCValue;
                                    strContributionEmployee = dblAnnualContributionValue.ToString("################0.00");

                                    dblContributionsTotal = dblContributionsTotal + dblAnnualContributionValue;
                                }
                                else
                                {
                                    strContributionEmployee = "0.00";
                                }

                                // Code "1" is set for any recorded leave date before the period
                                // end. The checks that follow overwrite it with "3", so they take
                                // priority.
                                if (pensionRow.dtmLeaveDate < dtmPRPEnd && pensionRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strMissingPartialCode = "1";
                                }
                                // A positive dblSMP, dblSharedPL or dblSPP amount sets code "3",
                                // whatever was set before.
                                if (pensionRow.dblSMP > 0)
                                {
                                    strMissingPartialCode = "3";
                                }
                                if (pensionRow.dblSharedPL > 0)
                                {
                                    strMissingPartialCode = "3";
                                }
                                if (pensionRow.dblSharedPL > 0)
                                {
                                    strMissingPartialCode = "3";
                                }
                                if (pensionRow.dblSPP > 0)
                                {
                                    strMissingPartialCode = "3";
                                }
                            }
                            else
                            {
                                // Rows for another pay period get no Missing/Partial code at all.
                                strMissingPartialCode = "";
                            }

                            // These two columns always carry the same fixed values in this layout.
                            strEACELCPremium = "0.00";
                            strDateAEInformationReceived = "";

                            // A deferral date is written only when it falls after the period end.
                            // The worker postponement date is preferred; the EJ postponement date
                            // is used only when the first is not after the end.
                            if (pensionRow.dtmWorkerPostponeDate > dtmPRPEnd)
                            {
                                strDeferralDate = pensionRow.dtmWorkerPostponeDate.ToString("dd/MM/yyyy");
                            }
                            else if (pensionRow.dtmEJPostponementDate > dtmPRPEnd)
                            {
                                strDeferralDate = pensionRow.dtmEJPostponementDate.ToString("dd/MM/yyyy");
                            }

                            // Rows flagged as excluded from auto-enrolment are always left out,
                            // whatever the earlier tests decided.
                            if (pensionRow.blnExludedFromAE)
                            {
                                blnSkip = true;
                            }

                            if (!blnSkip)
                            {
                                // The join order must match the names in the column heading line.
                                // Each value is inserted as it stands, so any field that could
                                // hold a comma must be cleaned before this point.
                                strFileLine = strRecordType + "," +
                                strTitle + "," +
                                strGender + "," +
                                strForenames + "," +
                                strForenameTwo + "," +
                                strSurname + "," +
                                strDOB + "," +
                                strNINumber + "," +
                                strEmployeeSchemeRef + "," +
                                strAddressLine1 + "," +
                                strAddressLine2 + "," +
                                strAddressLine3 + "," +
                                strAddressLine4 + "," +
                                strAddressLine5 + "," +
                                strHomePhoneNumber + "," +
                                strMobilePhoneNumber + "," +
                                strPersonalEmailAddress + "," +
                                strDateOfEmployment + "," +
                                strStartLeaveFlag + "," +
                                strEmploymentEnded + "," +
                                strAEWorkerGroup + "," +
                                strAEStatus + "," +
                                strAEDate + "," +
                                strSchemeJoinDate + "," +
                                strOptOutDate + "," +
                                strOptInDate + "," +
                                strTotalEarningsPerPRP + "," +
                                strPensionableEarningsPerPRP + "," +
                                strContributionEmployer + "," +
                                strContributionEmployee + "," +
                                strMissingPartialCode + "," +
                                strEACELCPremium + "," +
                                strDateAEInformationReceived + "," +
                                strDeferralDate;

                                rlsFile.Add(strFileLine);
                            }
                        }

                        // The trailer holds "T" and the running total followed by 32 commas: 2 +
                        // 32 gives 34 fields, matching the other lines. A total of 1210.5, for
                        // example, produces "T,1210.50" and then 32 commas.
                        GeneratePeoplesPensionTrailer(dblContributionsTotal, 32, out strFileTrailer);
                        rlsFile.Add(strFileTrailer);
                    }
                    else
                    {
                        blnReturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }
                }

                #endregion
            }
            catch (Exception ex)
            {
                // Exceptions from the data layer go straight to the caller. rlsFile keeps whatever
                // lines were added before the failure.
                throw (ex);

            }

            // A true result means no error was recorded. Warnings, such as defaulted titles, can
            // still be present in rlsBLLMessage.
            return blnReturn;
        }

        /// <summary>
        ///  CompanyData (Header)
        /// Title, Gender, Forename 1, Forename 2, Surname, Date of Birth, National Insurance Number, Unique Identifier, Address 1, Address 2, Address 3, Address 4, Address 5, Home Phone Number, Mobile Phone Number, Personal Email Address, Date Employment Started, Starter/Leaver Flag
        ///     Employment Ended, AE Worker Group, AE Status, AE Date, Scheme Join Date, Opt Out Date, Opt In Date, Total Earnings Per PRP, Pensionable Earnings Per PRP, Employer Pension Contribution,
        ///     Employee Pension Contribution, Missing/Partial Pension Code, EAC/ELC Premium
        /// PensionData (Detail Lines)
        /// 
        /// HeaderFooter (Footer)
        /// </summary>
        public bool ExportPeoplesPensionFullAssessByPayroll(
                                                  int vlngFKCompany,
                                                  int vlngFKPensionFund,
                                                  int vlngFKLUPayFrequency,
                                                  int vlngPayWM,
                                                  bool blnUseStaffNumberAsUniqueID,
                                                  bool blnExportAllPensions,
                                                  ref List<string> rlsFile,
                                                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Produces the same per-employee fields as ExportPeoplesPensionFullAssessByPeoples,
            // but reads single-fund rows through the contribution query and uses a 33-name
            // heading. Several rules differ: any recorded leave date before the period end marks a
            // leaver, an opt-out is written without dropping the row, and the AE date is derived
            // only for category value 3. There is also no auto-enrolment exclusion test. As
            // elsewhere, blnReturn only moves from true to false.
            bool blnReturn = true;
            // Cleared at the start of every row. When set, it keeps that row's detail line out of
            // rlsFile.
            bool blnSkip = false;
            // Filled by GetForenameSplit for each row and overwritten on the next call.
            string strForenameOne = "";
            string strForenameTwoEtc = "";
            int intCount_Address = 0;
            // Filled from GeneratePeoplesPensionHeader on success and used by every starter,
            // leaver, missing-code and deferral test in the loop.
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;
            // Employee amount for the current row: the ordinary contribution plus the AVC value.
            double dblAnnualContributionValue = 0;

            // All helpers and tables are local to this call, so nothing carries over between runs.
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();
            clsEnumConversion objEnumConversion = new clsEnumConversion();
            clsPensionHelper objPensionHelper = new clsPensionHelper();
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();

            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();
            dstPensionFund.tblPensionFundDataTable dtbl_tblPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtbl_tblAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            // Placeholder row so message code has a company row object before the lookup replaces
            // it.
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drw_tblAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtbl_tblAutoEnrolHistory.NewRow();

            string strFileHeader = "";
            string strFileLine = "";
            string strTitle = "";
            string strRecordType = "";
            string strGender = "";
            string strForenames = "";
            string strForenameTwo = "";
            string strSurname = "";
            string strDOB = "";
            string strNINumber = "";
            string strEmployeeSchemeRef = "";
            string strAddressLine1 = "";
            string strAddressLine2 = "";
            string strAddressLine3 = "";
            string strAddressLine4 = "";
            string strAddressLine5 = "";
            string strHomePhoneNumber = "";
            string strMobilePhoneNumber = "";
            string strPersonalEmailAddress = "";
            string strDateOfEmployment = "";
            string strStartLeaveFlag = "";
            string strEmploymentEnded = "";
            string strAEWorkerGroup = "";
            string strAEStatus = "";
            string strAEDate = "";
            string strSchemeJoinDate = "";
            string strOptOutDate = "";
            string strOptInDate = "";
            // Money columns default to "0.00" so that untouched amounts still appear as zero.
            string strTotalEarningsPerPRP = "0.00";
            string strPensionableEarningsPerPRP = "0.00";
            string strContributionEmployer = "0.00";
            string strContributionEmployee = "0.00";
            string strMissingPartialCode = "";
            string strEACELCPremium = "0.00";
            string strDateAEInformationReceived = "";
            string strDeferralDate = "";
            string strFileTrailer = "";
            // Running sum of employer and employee amounts for the trailer. It grows only for rows
            // in the requested pay period.
            double dblContributionsTotal = 0;


            try
            {
                // As in the first method, all-pensions mode swaps the caller's fund key for row 0
                // of the company's matching fund, and a failed lookup only lowers blnReturn.
                if (blnExportAllPensions)
                {
                    if (objPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("People's Pension", vlngFKCompany, ref dtbl_tblPensionFund))
                    {
                        vlngFKPensionFund = dtbl_tblPensionFund[0].lngPKPensionFund;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }

                // File type "FL" with 28 trailing commas: five header values plus 28 commas give
                // 33 fields, matching the 33 names in the heading line below.
                if (GeneratePeoplesPensionHeader(vlngFKCompany, vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, "FL", 28, ref strFileHeader, ref dtmPRPStart, ref dtmPRPEnd, ref rlsBLLMessage))
                {
                    rlsFile.Add(strFileHeader);
                }
                else
                {
                    blnReturn = false;
                }


                // This heading ends at Date AE Information Received and has no Deferral Date
                // column.
                strFileLine = "Record Type,Title,Gender,Forename 1,Forename 2,Surname,Date of Birth,National Insurance Number,Unique Identifier,Address 1,Address 2,Address 3,Address 4,Address 5,Home Phone Number,Mobile Phone Number,Personal Email Address,Date Employment Started,Starter/Leaver Flag,Employment Ended,AE Worker Group,AE Status,AE Date,Scheme Join Date,Opt Out Date,Opt In Date,Total Earnings Per PRP,Pensionable Earnings Per PRP,Employer Pension Contribution,Employee Pension Contribution,Missing/Partial Pension Code,EAC/ELC Premium,Date AE Information Received";

                rlsFile.Add(strFileLine);

                // Company lookup used for message text. A failure also blocks the data section
                // through blnReturn.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;

                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error)); 
                }

                #region Data

                // Rows are read only if the fund, header and company steps all succeeded.
                if (blnReturn)
                {
                    if (blnExportAllPensions)
                    {
                        // The all-pensions query is the same literal-type query as in the other
                        // full-assessment method. The single-fund path uses
                        // GetPensionExportAllContributionsByPensionFund instead of the
                        // all-employees query.
                        objPensionFund.GetPensionExportAllContributionsByBeneficiaryTypeAndCompany(4, vlngFKCompany, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport);
                    }
                    else
                    {
                        objPensionFund.GetPensionExportAllContributionsByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport);
                    }

                    // No rows means a warning, a false result and no trailer.
                    if (dtbl_vwPensionExport.Rows.Count > 0)
                    {
                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            // Per-row reset of every field, needed because the variables live
                            // outside the loop.
                            blnSkip = false;
                            intCount_Address = 0;
                            strFileLine = "";
                            strRecordType = "";
                            strTitle = "";
                            strGender = "";
                            strForenames = "";
                            strForenameTwo = "";
                            strSurname = "";
                            strDOB = "";
                            strNINumber = "";
                            strEmployeeSchemeRef = "";
                            strAddressLine1 = "";
                            strAddressLine2 = "";
                            strAddressLine3 = "";
                            strAddressLine4 = "";
                            strAddressLine5 = "";
                            strHomePhoneNumber = "";
                            strMobilePhoneNumber = "";
                            strPersonalEmailAddress = "";
                            strDateOfEmployment = "";
                            strStartLeaveFlag = "";
                            strEmploymentEnded = "";
                            strAEWorkerGroup = "";
                            strAEStatus = "";
                            strAEDate = "";
                            strSchemeJoinDate = "";
                            strOptOutDate = "";
                            strOptInDate = "";
                            strTotalEarningsPerPRP = "0.00";
                            strPensionableEarningsPerPRP = "0.00";
                            strContributionEmployer = "0.00";
                            strContributionEmployee = "0.00";
                            strMissingPartialCode = "";
                            strEACELCPremium = "0.00";
                            strDateAEInformationReceived = "";
                            strDeferralDate = "";

                            // Detail record marker.
                            strRecordType = "D";

                            // Same title rules as the other full assessment: six accepted titles
                            // kept as given, anything else replaced by a gender-based default with
                            // a warning only.
                            if (pensionRow.strTitle != "")
                            {
                                if (pensionRow.strTitle.ToLower() == "mr" || pensionRow.strTitle.ToLower() == "mrs" || pensionRow.strTitle.ToLower() == "miss" || pensionRow.strTitle.ToLower() == "ms" || pensionRow.strTitle.ToLower() == "dr" || pensionRow.strTitle.ToLower() == "sir")
                                {
                                    strTitle = pensionRow.strTitle;
                                }
                                else
                                {
                                    if (pensionRow.lngGender == 1)
                                    {
                                        strTitle = "Ms";
                                    }
                                    else
                                    {
                                        strTitle = "Mr";
                                    }

                                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Title", drw_tblCompany.strCompanyName, "An invalid title has been provided for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " a gender based default will be used.", clsEnum.enmMessageType.Warning));  
                                }
                            }

                            // lngGender 1 gives "F" and any other value gives "M".
                            if (pensionRow.lngGender == 1)
                            {
                                strGender = "F";
                            }
                            else
                            {
                                strGender = "M";
                            }

                            // The split forenames feed Forename 1 (required) and Forename 2
                            // (optional), each cut to 30.
                            objString.GetForenameSplit(pensionRow.strForenames, ref strForenameOne, ref strForenameTwoEtc);

                            if (strForenameOne != "")
                            {
                                strForenames = objString.TruncateString(strForenameOne, 30);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Forename Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            strForenameTwo = objString.TruncateString(strForenameTwoEtc, 30);

                            // Surname is required, cut to 45 and must keep at least two
                            // characters.
                            if (pensionRow.strSurname != "")
                            {
                                strSurname = objString.TruncateString(pensionRow.strSurname, 45);

                                if (strSurname.Length < 2)
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Surname Invalid", drw_tblCompany.strCompanyName, "The surname for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " is less than 2 characters.", clsEnum.enmMessageType.Error)); 
                                }
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Surname Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            // Date of birth is optional here and written only when later than the
                            // default column value.
                            if (pensionRow.dtmDOB > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDOB = pensionRow.dtmDOB.ToString("dd/MM/yyyy");
                            }

                            if (pensionRow.strNINumber != "")
                            {
                                strNINumber = pensionRow.strNINumber;
                            }
                            else
                            {
                                strNINumber = "";
                            }

                            // Staff number (required when chosen) or IRPR number cut to 50 becomes
                            // the Unique Identifier.
                            if (blnUseStaffNumberAsUniqueID)
                            {
                                if (pensionRow.strStaffNo != "")
                                {
                                    strEmployeeSchemeRef = pensionRow.strStaffNo;
                                }
                                else
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Staff Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no staff number for unique identifier.", clsEnum.enmMessageType.Error));  
                                }
                            }
                            else
                            {
                                strEmployeeSchemeRef = objString.TruncateString(pensionRow.strIRPRNumber, 50);
                            }

                            if (pensionRow.strAddress1 != "")
                            {
                                strAddressLine1 = objString.TruncateString(pensionRow.strAddress1, 50);
                                strAddressLine1 = strAddressLine1.Replace(",", " ");
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Address Line 1", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Address Line 1.", clsEnum.enmMessageType.Error));  
                            }

                            // Each optional address part is cut, cleaned of commas and counted.
                            if (pensionRow.strAddress2 != "")
                            {
                                strAddressLine2 = objString.TruncateString(pensionRow.strAddress2, 50);

                                strAddressLine2 = strAddressLine2.Replace(",", " ");

                                intCount_Address += 1;
                            }

                            if (pensionRow.strAddress3 != "")
                            {
                                strAddressLine3 = objString.TruncateString(pensionRow.strAddress3, 50);

                                strAddressLine3 = strAddressLine3.Replace(",", " ");

                                intCount_Address += 1;
                            }

                            if (pensionRow.strAddress4 != "")
                            {
                                strAddressLine4 = objString.TruncateString(pensionRow.strAddress4, 50);

                                strAddressLine4 = strAddressLine4.Replace(",", " ");

                                intCount_Address += 1;
                            }

                            // Postcode is cut to 25 characters and counted like the other optional
                            // parts.
                            if (pensionRow.strPostcode != "")
                            {
                                strAddressLine5 = objString.TruncateString(pensionRow.strPostcode, 25);

                                strAddressLine5 = strAddressLine5.Replace(",", " ");

                                intCount_Address += 1;
                            }

                            if (intCount_Address < 2)
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Insufficent Address Information", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " must have 3 lines of address including postcode.", clsEnum.enmMessageType.Error));  
                            }
                            // Numbers longer than two characters go to the mobile column when they
                            // start "07", otherwise to the home column, each cut to 20.
                            if (pensionRow.strPhoneNumber.Length > 2)
                            {
                                if (pensionRow.strPhoneNumber.Substring(0, 2) == "07")
                                {
                                    strMobilePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 20);
                                }
                                else
                                {
                                    strHomePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 20);
                                }
                            }
                            // Email is optional and cut to 75 characters.
                            if (pensionRow.strEmailAddress != "")
                            {
                                strPersonalEmailAddress = objString.TruncateString(pensionRow.strEmailAddress, 75);
                            }
                            if (pensionRow.dtmJoinDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDateOfEmployment = pensionRow.dtmJoinDate.ToString("dd/MM/yyyy");
                            }
                            // "NS" needs the join date strictly between the period bounds.
                            if (pensionRow.dtmJoinDate > dtmPRPStart && pensionRow.dtmJoinDate < dtmPRPEnd)
                            {
                                strStartLeaveFlag = "NS";
                            }
                            // Any set leave date earlier than the period end gives "LS", including
                            // a leave date from an earlier period. This replaces an "NS" set just
                            // above.
                            if (pensionRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE && pensionRow.dtmLeaveDate < dtmPRPEnd)
                            {
                                strStartLeaveFlag = "LS";
                            }
                            else if (pensionRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE && pensionRow.dtmLeaveDate < dtmPRPStart)
                            {
                                if (pensionRow.dblMPEE == 0 && pensionRow.dblMPER == 0)
                                {
                                    blnSkip = true;
                                }
                            }

                            // AE worker group is mandatory and cut to 40 characters.
                            if (pensionRow.strAEGroup != "")
                            {
                                strAEWorkerGroup = objString.TruncateString(pensionRow.strAEGroup, 40);
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("AE Worker Group missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " does not have an AE Worker Group defined.", clsEnum.enmMessageType.Error));
                            }

                            // Status text comes from the category through the helper, written into
                            // strAEStatus by ref.
                            objPensionHelper.ConvertAECategoryToPeoplesPension((AutoEnrolmentCategory)pensionRow.lngAECategory, ref strAEStatus);

                            // The already-in-scheme flag outranks a contractual enrolment date;
                            // either one outranks the category text.
                            if (pensionRow.blnAlreadyInQualifyingScheme)
                            {
                                strAEStatus = "Already in Qualifying Scheme";
                            }
                            else if (pensionRow.dtmContractualEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strAEStatus = "Contractual Enrolment";
                            }

                            // The AE date needs an active AE pension, a found history row and
                            // category value 3. In all other cases it stays blank.
                            if (pensionRow.blnActiveAEPension)
                            {
                                if (objAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(pensionRow.lngPKEmployee, ref drw_tblAutoEnrolHistory))
                                {
                                    if (pensionRow.lngAECategory == 3)
                                    {
                                        // The later of the two dates wins. A join date after the
                                        // history row's type date is written; otherwise the
                                        // history row's type date is written.
                                        if (pensionRow.dtmJoinDate > drw_tblAutoEnrolHistory.dtmTypeDate)
                                        {
                                            strAEDate = pensionRow.dtmJoinDate.ToString("dd/MM/yyyy");
                                        }
                                        else
                                        {
                                            strAEDate = drw_tblAutoEnrolHistory.dtmTypeDate.ToString("dd/MM/yyyy");
                                        }
                                    }
                                }
                                else
                                {
                                    strAEDate = "";
                                }
                            }

                            // Category value 1 puts the opt-in enrolment date into Scheme Join
                            // Date.
                            if (pensionRow.lngAECategory == 1)
                            {
                                if (pensionRow.dtmOptInEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strSchemeJoinDate = pensionRow.dtmOptInEnrolment.ToString("dd/MM/yyyy");
                                }
                            }

                            // Any set opt-out date is written, even one before the period, and the
                            // row is never dropped because of it.
                            if (pensionRow.dtmJobholderOptOut > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strOptOutDate = pensionRow.dtmJobholderOptOut.ToString("dd/MM/yyyy");
                            }

                            // Category value 2 puts the opt-in enrolment date into Opt In Date.
                            if (pensionRow.lngAECategory == 2)
                            {
                                if (pensionRow.dtmOptInEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strOptInDate = pensionRow.dtmOptInEnrolment.ToString("dd/MM/yyyy");
                                }
                            }

                            // Amounts and the Missing/Partial code are filled only for rows of the
                            // requested pay period. Other rows keep zeros and add nothing to the
                            // total.
                            if (pensionRow.lngPayWM == vlngPayWM)
                            {
                                if (pensionRow.dblQualifyingEarnings > 0)
                                {
                                    // Two-decimal format with no thousands separator; values of
                                    // zero or below are written as "0.00".
                                    strTotalEarningsPerPRP = pensionRow.dblQualifyingEarnings.ToString("################0.00");
                                }
                                else
                                {
                                    strTotalEarningsPerPRP = "0.00";
                                }

                                if (pensionRow.dblEePensionablePay > 0)
                                {
                                    strPensionableEarningsPerPRP = pensionRow.dblEePensionablePay.ToString("################0.00");
                                }
                                else
                                {
                                    strPensionableEarningsPerPRP = "0.00";
                                }

                                // The employer amount is written and added to the running total
                                // when positive.
                                if (pensionRow.dblMPER > 0)
                                {
                                    strContributionEmployer = pensionRow.dblMPER.ToString("################0.00");

                                    dblContributionsTotal = dblContributionsTotal + pensionRow.dblMPER;
                                }
                                else
                                {
                                    strContributionEmployer = "0.00";
                                }

                                // The employee column is dblMPEE plus dblEmpAVCValue. For example,
                                // 40 and 0 give "40.00" and add 40 to the total.
                                if (pensionRow.dblMPEE > 0 || pensionRow.dblEmpAVCValue > 0)
                                {
                                    dblAnnualContributionValue = pensionRow.dblMPEE + pensionRow.dblEmpAVCValue;
                                    strContributionEmployee = dblAnnualContributionValue.ToString("################0.00");

                                    dblContributionsTotal = dblContributionsTotal + dblAnnualContributionValue;
                                }
                                else
                                {
                                    strContributionEmployee = "0.00";
                                }

                                // Code "1" for a recorded leave date before the period end,
                                // replaced by "3" when any of the leave-payment amounts below is
                                // positive.
                                if (pensionRow.dtmLeaveDate < dtmPRPEnd && pensionRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strMissingPartialCode = "1";
                                }
                                if (pensionRow.dblSMP > 0)
                                {
                                    strMissingPartialCode = "3";
                                }
                                if (pensionRow.dblSharedPL > 0)
                                {
                                    strMissingPartialCode = "3";
                                }
                                if (pensionRow.dblSharedPL > 0)
                                {
                                    strMissingPartialCode = "3";
                                }
                                if (pensionRow.dblSPP > 0)
                                {
                                    strMissingPartialCode = "3";
                                }
                            }
                            else
                            {
                                strMissingPartialCode = "";
                            }

                            // Fixed values for the premium and AE-information columns.
                            strEACELCPremium = "0.00";
                            strDateAEInformationReceived = "";

                            // Deferral date: the worker postponement date if after the period end,
                            // else the EJ postponement date if after it.
                            if (pensionRow.dtmWorkerPostponeDate > dtmPRPEnd)
                            {
                                strDeferralDate = pensionRow.dtmWorkerPostponeDate.ToString("dd/MM/yyyy");
                            }
                            else if (pensionRow.dtmEJPostponementDate > dtmPRPEnd)
                            {
                                strDeferralDate = pensionRow.dtmEJPostponementDate.ToString("dd/MM/yyyy");
                            }

                            // No exclusion test applies in this method, so a row is held back only
                            // through blnSkip.
                            if (!blnSkip)
                            {
                                // Values are joined in the same order as in
                                // ExportPeoplesPensionFullAssessByPeoples, with no quoting.
                                strFileLine = strRecordType + "," +
                                strTitle + "," +
                                strGender + "," +
                                strForenames + "," +
                                strForenameTwo + "," +
                                strSurname + "," +
                                strDOB + "," +
                                strNINumber + "," +
                                strEmployeeSchemeRef + "," +
                                strAddressLine1 + "," +
                                strAddressLine2 + "," +
                                strAddressLine3 + "," +
                                strAddressLine4 + "," +
                                strAddressLine5 + "," +
                                strHomePhoneNumber + "," +
                                strMobilePhoneNumber + "," +
                                strPersonalEmailAddress + "," +
                                strDateOfEmployment + "," +
                                strStartLeaveFlag + "," +
                                strEmploymentEnded + "," +
                                strAEWorkerGroup + "," +
                                strAEStatus + "," +
                                strAEDate + "," +
                                strSchemeJoinDate + "," +
                                strOptOutDate + "," +
                                strOptInDate + "," +
                                strTotalEarningsPerPRP + "," +
                                strPensionableEarningsPerPRP + "," +
                                strContributionEmployer + "," +
                                strContributionEmployee + "," +
                                strMissingPartialCode + "," +
                                strEACELCPremium + "," +
                                strDateAEInformationReceived + "," +
                                strDeferralDate;


                                rlsFile.Add(strFileLine);
                            }
                        }

                        // 31 trailing commas after "T" and the total give 33 fields, matching this
                        // method's header and heading width.
                        GeneratePeoplesPensionTrailer(dblContributionsTotal, 31, out strFileTrailer);
                        rlsFile.Add(strFileTrailer);
                    }
                    else
                    {
                        blnReturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }
                }

                #endregion
            }
            catch (Exception ex)
            {
                // Exceptions are passed on to the caller unchanged in type.
                throw (ex);

            }

            return blnReturn;
        }

        /// <summary>
        /// Writes the short contribution layout. It has a header with file type "CO", a 7-name
        /// heading, one line per row with date of birth, unique identifier, employer and employee
        /// amounts and the Missing/Partial code, and a trailer with the total of those amounts. No
        /// row is ever left out, and rows are not compared with vlngPayWM, so every returned row
        /// adds its positive amounts to the total. Inside the loop only the staff-number rule can
        /// lower blnReturn.
        /// </summary>
        public bool ExportPeoplesPensionContribution(
                                                  int vlngFKCompany,
                                                  int vlngFKPensionFund,
                                                  int vlngFKLUPayFrequency,
                                                  int vlngPayWM,
                                                  bool blnUseStaffNumberAsUniqueID,
                                                  bool blnExportAllPensions,
                                                  ref List<string> rlsFile,
                                                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Lowered by any failed lookup or missing staff number and never set back to true.
            bool blnReturn = true;
            bool blnSkip = false;
            // Period bounds returned by the header call. In this method they are used only for the
            // leaver code.
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;
            // Employee amount per row: dblMPEE plus dblEmpAVCValue.
            double dblAnnualContributionValue = 0;

            // Fresh helper objects for this call only.
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();

            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();
            dstPensionFund.tblPensionFundDataTable dtbl_tblPensionFund = new dstPensionFund.tblPensionFundDataTable();

            // Placeholder company row until GetCompanyRow supplies the real one.
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();


            string strFileHeader = "";
            string strFileLine = "";
            string strRecordType = "";
            string strDOB = "";
            string strEmployeeSchemeRef = "";
            // Amount columns default to "0.00" so non-positive amounts print as zero.
            string strContributionEmployer = "0.00";
            string strContributionEmployee = "0.00";
            string strMissingPartialCode = "";
            string strEACELCPremium = "0.00";
            string strFileTrailer = "";
            // Running total of employer and employee amounts across all rows, printed on the
            // trailer.
            double dblContributionsTotal = 0;


            try
            {
                // All-pensions mode replaces the fund key with the company's first matching fund;
                // a failed lookup lowers blnReturn.
                if (blnExportAllPensions)
                {
                    if (objPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("People's Pension", vlngFKCompany, ref dtbl_tblPensionFund))
                    {
                        vlngFKPensionFund = dtbl_tblPensionFund[0].lngPKPensionFund;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }

                // File type "CO" with 6 trailing commas appended after the five header values. The
                // call also returns the period bounds used for the leaver code.
                if (GeneratePeoplesPensionHeader(vlngFKCompany, vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, "CO", 6, ref strFileHeader, ref dtmPRPStart, ref dtmPRPEnd, ref rlsBLLMessage))
                {
                    rlsFile.Add(strFileHeader);
                }
                else
                {
                    blnReturn = false;
                }


                // Seven column names. Each detail line and the trailer ("T", total and 5 commas)
                // also have seven fields.
                strFileLine = "Record Type,Date of Birth,Unique Identifier,Employer Pension Contribution,Employee Pension Contribution,Missing/Partial Pension Code,EAC/ELC Premium";

                rlsFile.Add(strFileLine);

                // The company row is needed only for message text, but a failed lookup still
                // prevents the data section.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                #region Data

                // Data is read only when every earlier step succeeded.
                if (blnReturn)
                {
                    if (blnExportAllPensions)
                    {
                        // Both queries return contribution rows for the pay frequency and
                        // vlngPayWM; their return values are ignored in favour of the row count.
                        objPensionFund.GetPensionExportAllContributionsByBeneficiaryTypeAndCompany(4, vlngFKCompany, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport);
                    }
                    else
                    {
                        objPensionFund.GetPensionExportAllContributionsByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport);
                    }

                    // An empty result gives a warning and a false result without a trailer.
                    if (dtbl_vwPensionExport.Rows.Count > 0)
                    {
                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            // Fields are cleared per row so that one employee's values cannot leak
                            // into the next line.
                            blnSkip = false;
                            strFileLine = "";
                            strRecordType = "";
                            strDOB = "";
                            strEmployeeSchemeRef = "";
                            strContributionEmployer = "0.00";
                            strContributionEmployee = "0.00";
                            strMissingPartialCode = "";
                            strEACELCPremium = "0.00";

                            strRecordType = "D";

                           
                            // Date of birth is optional and written only when later than the
                            // default column value.
                            if (pensionRow.dtmDOB > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDOB = pensionRow.dtmDOB.ToString("dd/MM/yyyy");
                            }

                            // The staff number, which must exist when chosen, or the IRPR number
                            // cut to 50 fills the Unique Identifier column.
                            if (blnUseStaffNumberAsUniqueID)
                            {
                                if (pensionRow.strStaffNo != "")
                                {
                                    strEmployeeSchemeRef = pensionRow.strStaffNo;
                                }
                                else
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Staff Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no staff number for unique identifier.", clsEnum.enmMessageType.Error));  
                                }
                            }
                            else
                            {
                                strEmployeeSchemeRef = objString.TruncateString(pensionRow.strIRPRNumber, 50);
                            }

                            // A positive employer amount is formatted to two decimals and added to
                            // the total.
                            if (pensionRow.dblMPER > 0)
                            {
                                strContributionEmployer = pensionRow.dblMPER.ToString("################0.00");

                                dblContributionsTotal = dblContributionsTotal + pensionRow.dblMPER;
                            }
                            else
                            {
                                strContributionEmployer = "0.00";
                            }

                            // The employee amount adds the AVC value to dblMPEE. For example, 25.5
                            // and 4.5 give "30.00", and the total grows by 30.
                            if (pensionRow.dblMPEE > 0 || pensionRow.dblEmpAVCValue > 0)
                            {
                                dblAnnualContributionValue = pensionRow.dblMPEE + pensionRow.dblEmpAVCValue;
                                strContributionEmployee = dblAnnualContributionValue.ToString("################0.00");
                                
                                dblContributionsTotal = dblContributionsTotal + dblAnnualContributionValue;
                            }
                            else
                            {
                                strContributionEmployee = "0.00";
                            }
                            // Code "1" needs a leave date strictly inside the period. This is
                            // stricter than the full-assessment methods, which test only against
                            // the period end.
                            if (pensionRow.dtmLeaveDate > dtmPRPStart && pensionRow.dtmLeaveDate < dtmPRPEnd)
                            {
                                strMissingPartialCode = "1";
                            }
                            // Any positive dblSMP, dblSharedPL or dblSPP overwrites the code with
                            // "3".
                            if (pensionRow.dblSMP > 0)
                            {
                                strMissingPartialCode = "3";
                            }
                            if (pensionRow.dblSharedPL > 0)
                            {
                                strMissingPartialCode = "3";
                            }
                            if (pensionRow.dblSharedPL > 0)
                            {
                                strMissingPartialCode = "3";
                            }
                            if (pensionRow.dblSPP > 0)
                            {
                                strMissingPartialCode = "3";
                            }
                           
                            // The premium column is always "0.00".
                            strEACELCPremium = "0.00";

                            
                            if (!blnSkip)
                            {
                                // Seven values in heading order, joined without quoting.
                                strFileLine = strRecordType + "," +
                                strDOB + "," +
                                strEmployeeSchemeRef + "," +
                                strContributionEmployer + "," +
                                strContributionEmployee + "," +
                                strMissingPartialCode + "," +
                                strEACELCPremium;


                                rlsFile.Add(strFileLine);
                            }
                        }

                        // Five trailing commas after "T" and the total give seven fields. With no
                        // positive amounts at all, the trailer reads "T,0.00" followed by five
                        // commas.
                        GeneratePeoplesPensionTrailer(dblContributionsTotal, 5, out strFileTrailer);
                        rlsFile.Add(strFileTrailer);
                    }
                    else
                    {
                        blnReturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }
                }

                #endregion
            }
            catch (Exception ex)
            {
                // Any exception is passed on to the caller.
                throw (ex);

            }

            return blnReturn;
        }

        /// <summary>
        /// File Format
        /// CompanyData (Header)
        /// Title, Gender, Forename 1, Forename 2, Surname, Date of Birth, National Insurance Number, Unique Identifier, Address 1, Address 2, Address 3, Address 4, Address 5, Home Phone Number, Mobile Phone Number, Personal Email Address, Date Employment Started, Starter/Leaver Flag
        /// Employment Ended, AE Worker Group, AE Status, AE Date, Scheme Join Date, Opt Out Date, Opt In Date, Total Earnings Per PRP, Pensionable Earnings Per PRP, Date AE Information Received
        /// PensionData (Detail Lines)
        /// 
        /// HeaderFooter (Footer)
        /// </summary>
        public bool ExportPeoplesPensionMaintenance(
                                                  int vlngFKCompany,
                                                  int vlngFKPensionFund,
                                                  int vlngFKLUPayFrequency,
                                                  int vlngPayWM,
                                                  bool blnUseStaffNumberAsUniqueID,
                                                  bool blnExportAllPensions,
                                                  ref List<string> rlsFile,
                                                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Writes the maintenance layout, file type "MA", for members chosen by the new-member
            // queries over the pay reference period that the header returns. The header must
            // therefore succeed before any data is read. Fields match the full assessment without
            // the contribution columns, and earnings are written for every row. The trailer figure
            // counts the detail lines written instead of summing money. Category value 3 rows must
            // also carry a type date.
            bool blnReturn = true;
            // Set for leavers from before the period. Such rows are validated but not written or
            // counted.
            bool blnSkip = false;
            // Two halves of the forenames, overwritten for each row by GetForenameSplit.
            string strForenameOne = "";
            string strForenameTwoEtc = "";
            int intCount_Address = 0;
            // Period bounds from the header. Here they also drive the data query itself, not just
            // the per-row date tests.
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;

            // Helpers and tables are created per call; nothing is kept between calls.
            clsPensionHelper objPensionHelper = new clsPensionHelper();
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();
            clsEnumConversion objEnumConversion = new clsEnumConversion();

            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();
            dstPensionFund.tblPensionFundDataTable dtbl_tblPensionFund = new dstPensionFund.tblPensionFundDataTable();

            // Placeholder company row, replaced when the company lookup succeeds.
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();


            string strFileHeader = "";
            string strFileLine = "";
            string strTitle = "";
            string strRecordType = "";
            string strGender = "";
            string strForenames = "";
            string strForenameTwo = "";
            string strSurname = "";
            string strDOB = "";
            string strNINumber = "";
            string strEmployeeSchemeRef = "";
            string strAddressLine1 = "";
            string strAddressLine2 = "";
            string strAddressLine3 = "";
            string strAddressLine4 = "";
            string strAddressLine5 = "";
            string strHomePhoneNumber = "";
            string strMobilePhoneNumber = "";
            string strPersonalEmailAddress = "";
            string strDateOfEmployment = "";
            string strStartLeaveFlag = "";
            string strEmploymentEnded = "";
            string strAEWorkerGroup = "";
            string strAEStatus = "";
            string strAEDate = "";
            string strSchemeJoinDate = "";
            string strOptOutDate = "";
            string strOptInDate = "";
            // Earnings columns start at "0.00" and are filled from every row.
            string strTotalEarningsPerPRP = "0.00";
            string strPensionableEarningsPerPRP = "0.00";
            string strDateAEInformationReceived = "";
            string strFileTrailer = "";
            // Used as a counter in this method. It rises by one per written detail line, so the
            // trailer shows a line count formatted like money: three lines give "3.00".
            double dblContributionsTotal = 0;


            try
            {
                // All-pensions mode swaps the fund key for the company's first matching fund; a
                // failed lookup lowers blnReturn.
                if (blnExportAllPensions)
                {
                    if (objPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("People's Pension", vlngFKCompany, ref dtbl_tblPensionFund))
                    {
                        vlngFKPensionFund = dtbl_tblPensionFund[0].lngPKPensionFund;
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }

                // File type "MA" with 24 trailing commas: five values plus 24 commas give 29
                // fields, matching the 29 heading names below.
                if (GeneratePeoplesPensionHeader(vlngFKCompany, vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, "MA", 24, ref strFileHeader, ref dtmPRPStart, ref dtmPRPEnd, ref rlsBLLMessage))
                {
                    rlsFile.Add(strFileHeader);
                }
                else
                {
                    blnReturn = false;
                }


                // Column heading of 29 names, ending with Date AE Information Received and without
                // contribution columns.
                strFileLine = "Record Type,Title,Gender,Forename 1,Forename 2,Surname,Date of Birth,National Insurance Number,Unique Identifier,Address 1,Address 2,Address 3,Address 4,Address 5,Home Phone Number,Mobile Phone Number,Personal Email Address,Date Employment Started,Starter/Leaver Flag,Employment Ended,AE Worker Group,AE Status,AE Date,Scheme Join Date,Opt Out Date,Opt In Date,Total Earnings Per PRP,Pensionable Earnings Per PRP,Date AE Information Received";


                rlsFile.Add(strFileLine);

                // Company lookup for message text; a failure also stops the data section.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                #region Data

                // The data query needs valid period bounds, so it runs only when the header, fund
                // and company steps all succeeded.
                if (blnReturn)
                {
                    if (blnExportAllPensions)
                    {
                        // Both new-member queries take the period start and end from the header
                        // instead of the pay period number. The selection therefore depends on
                        // GeneratePeoplesPensionHeader having filled dtmPRPStart and dtmPRPEnd.
                        objPensionFund.GetPensionExportAllNewMembersByBeneficiaryTypeAndCompany(4, vlngFKCompany, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref dtbl_vwPensionExport);
                    }
                    else
                    {
                        objPensionFund.GetPensionExportAllNewMembersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency,dtmPRPStart,dtmPRPEnd, ref dtbl_vwPensionExport);
                    }

                    // No new members means a warning, a false result and no trailer.
                    if (dtbl_vwPensionExport.Rows.Count > 0)
                    {
                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            // Every field is cleared per row because the variables are shared
                            // across iterations.
                            blnSkip = false;
                            intCount_Address = 0;
                            strFileLine = "";
                            strRecordType = "";
                            strTitle = "";
                            strGender = "";
                            strForenames = "";
                            strForenameTwo = "";
                            strSurname = "";
                            strDOB = "";
                            strNINumber = "";
                            strEmployeeSchemeRef = "";
                            strAddressLine1 = "";
                            strAddressLine2 = "";
                            strAddressLine3 = "";
                            strAddressLine4 = "";
                            strAddressLine5 = "";
                            strHomePhoneNumber = "";
                            strMobilePhoneNumber = "";
                            strPersonalEmailAddress = "";
                            strDateOfEmployment = "";
                            strStartLeaveFlag = "";
                            strEmploymentEnded = "";
                            strAEWorkerGroup = "";
                            strAEStatus = "";
                            strAEDate = "";
                            strSchemeJoinDate = "";
                            strOptOutDate = "";
                            strOptInDate = "";
                            strTotalEarningsPerPRP = "0.00";
                            strPensionableEarningsPerPRP = "0.00";
                            strDateAEInformationReceived = "";

                            // Detail record marker.
                            strRecordType = "D";

                            // Six accepted titles are kept as given. Any other non-empty title
                            // becomes "Ms" or "Mr" from lngGender, with only a warning.
                            if (pensionRow.strTitle != "")
                            {
                                if (pensionRow.strTitle.ToLower() == "mr" || pensionRow.strTitle.ToLower() == "mrs" || pensionRow.strTitle.ToLower() == "miss" || pensionRow.strTitle.ToLower() == "ms" || pensionRow.strTitle.ToLower() == "dr" || pensionRow.strTitle.ToLower() == "sir")
                                {
                                    strTitle = pensionRow.strTitle;
                                }
                                else
                                {
                                    if (pensionRow.lngGender == 1)
                                    {
                                        strTitle = "Ms";
                                    }
                                    else
                                    {
                                        strTitle = "Mr";
                                    }

                                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Title", drw_tblCompany.strCompanyName, "An invalid title has been provided for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " a gender based default will be used.", clsEnum.enmMessageType.Warning));  
                                }
                            }

                            // lngGender 1 gives "F"; anything else gives "M".
                            if (pensionRow.lngGender == 1)
                            {
                                strGender = "F";
                            }
                            else
                            {
                                strGender = "M";
                            }

                            // The forename split supplies a required Forename 1 and an optional
                            // Forename 2.
                            objString.GetForenameSplit(pensionRow.strForenames, ref strForenameOne, ref strForenameTwoEtc);

                            if (strForenameOne != "")
                            {
                                strForenames = objString.TruncateString(strForenameOne, 30);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Forename Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            strForenameTwo = objString.TruncateString(strForenameTwoEtc, 30);

                            // Surname is required, cut to 45 characters and must keep at least
                            // two.
                            if (pensionRow.strSurname != "")
                            {
                                strSurname = objString.TruncateString(pensionRow.strSurname, 45);

                                if (strSurname.Length < 2)
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Surname Invalid", drw_tblCompany.strCompanyName, "The surname for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " is less than 2 characters.", clsEnum.enmMessageType.Error));  
                                }
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Surname Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));   
                            }

                            // Date of birth is written only when later than the default column
                            // value, with no error when missing.
                            if (pensionRow.dtmDOB > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDOB = pensionRow.dtmDOB.ToString("dd/MM/yyyy");
                            }

                            // NI number is copied as is; blank is allowed.
                            if (pensionRow.strNINumber != "")
                            {
                                strNINumber = pensionRow.strNINumber;
                            }
                            else
                            {
                                strNINumber = "";
                            }

                            // Staff number, required when chosen, or the IRPR number cut to 50
                            // becomes the Unique Identifier.
                            if (blnUseStaffNumberAsUniqueID)
                            {
                                if (pensionRow.strStaffNo != "")
                                {
                                    strEmployeeSchemeRef = pensionRow.strStaffNo;
                                }
                                else
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Staff Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no staff number for unique identifier.", clsEnum.enmMessageType.Error));  
                                }
                            }
                            else
                            {
                                strEmployeeSchemeRef = objString.TruncateString(pensionRow.strIRPRNumber, 50);
                            }

                            if (pensionRow.strAddress1 != "")
                            {
                                strAddressLine1 = objString.TruncateString(pensionRow.strAddress1, 50);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Address Line 1", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Address Line 1.", clsEnum.enmMessageType.Error)); 
                            }

                            // Each filled optional address part is cut to 50 and counted.
                            if (pensionRow.strAddress2 != "")
                            {
                                strAddressLine2 = objString.TruncateString(pensionRow.strAddress2, 50);

                                intCount_Address += 1;
                            }

                            if (pensionRow.strAddress3 != "")
                            {
                                strAddressLine3 = objString.TruncateString(pensionRow.strAddress3, 50);

                                intCount_Address += 1;
                            }

                            if (pensionRow.strAddress4 != "")
                            {
                                strAddressLine4 = objString.TruncateString(pensionRow.strAddress4, 50);

                                intCount_Address += 1;
                            }

                            // Postcode is cut to 25 characters and counted.
                            if (pensionRow.strPostcode != "")
                            {
                                strAddressLine5 = objString.TruncateString(pensionRow.strPostcode, 25);

                                intCount_Address += 1;
                            }

                            if (intCount_Address < 2)
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Insufficent Address Information", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " must have 3 lines of address including postcode.", clsEnum.enmMessageType.Error));   
                            }
                            // Numbers longer than two characters go to mobile when starting "07",
                            // otherwise to home, each cut to 20.
                            if (pensionRow.strPhoneNumber.Length > 2)
                            {
                                if (pensionRow.strPhoneNumber.Substring(0, 2) == "07")
                                {
                                    strMobilePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 20);
                                }
                                else
                                {
                                    strHomePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 20);
                                }
                            }
                            // Optional email cut to 75 characters.
                            if (pensionRow.strEmailAddress != "")
                            {
                                strPersonalEmailAddress = objString.TruncateString(pensionRow.strEmailAddress, 75);
                            }
                            // Employment start date is written only when later than the default
                            // column value.
                            if (pensionRow.dtmJoinDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDateOfEmployment = pensionRow.dtmJoinDate.ToString("dd/MM/yyyy");
                            }
                            // "NS" needs the join date strictly inside the period.
                            if (pensionRow.dtmJoinDate > dtmPRPStart && pensionRow.dtmJoinDate < dtmPRPEnd)
                            {
                                strStartLeaveFlag = "NS";
                            }
                            // A leave date strictly inside the period gives "LS". A recorded leave
                            // date before the period start leaves the row out regardless of any
                            // amounts.
                            if (pensionRow.dtmLeaveDate > dtmPRPStart && pensionRow.dtmLeaveDate < dtmPRPEnd)
                            {
                                strStartLeaveFlag = "LS";
                            }
                            else if (pensionRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE && pensionRow.dtmLeaveDate < dtmPRPStart)
                            {
                                blnSkip = true;
                            }

                            // AE worker group is required and cut to 40 characters.
                            if (pensionRow.strAEGroup != "")
                            {
                                strAEWorkerGroup = objString.TruncateString(pensionRow.strAEGroup, 40);
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("AE Worker Group missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " does not have an AE Worker Group defined.", clsEnum.enmMessageType.Error));  
                            }

                            // Category text is filled into strAEStatus by the helper.
                            objPensionHelper.ConvertAECategoryToPeoplesPension((AutoEnrolmentCategory)pensionRow.lngAECategory, ref strAEStatus);

                            // This status override tests blnEmpInQualifyingSchemePriorToStaging
                            // rather than the blnAlreadyInQualifyingScheme flag used by the
                            // full-assessment methods. A contractual enrolment date comes second.
                            if (pensionRow.blnEmpInQualifyingSchemePriorToStaging)
                            {
                                strAEStatus = "Already in Qualifying Scheme";
                            }
                            else if (pensionRow.dtmContractualEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strAEStatus = "Contractual Enrolment";
                            }

                            // For category value 3, the row's dtmTypeDate is written as the AE
                            // Date when it is set. When it is not set, the Missing Eligible Date
                            // error is recorded and the date stays blank.
                            if (pensionRow.lngAECategory == 3)
                            {
                                if (pensionRow.dtmTypeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strAEDate = pensionRow.dtmTypeDate.ToString("dd/MM/yyyy");
                                }
                                else
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Missing Eligible Date", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " is Eligible but has no Eligible Date set.", clsEnum.enmMessageType.Error));
                                }
                            }

                            // Category value 1 puts the opt-in enrolment date into Scheme Join
                            // Date.
                            if (pensionRow.lngAECategory == 1)
                            {
                                if (pensionRow.dtmOptInEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strSchemeJoinDate = pensionRow.dtmOptInEnrolment.ToString("dd/MM/yyyy");
                                }
                            }

                            // Any set opt-out date is written. An opt-out never excludes a row
                            // here.
                            if (pensionRow.dtmJobholderOptOut > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strOptOutDate = pensionRow.dtmJobholderOptOut.ToString("dd/MM/yyyy");
                            }

                            // Category value 2 puts the opt-in enrolment date into Opt In Date.
                            if (pensionRow.lngAECategory == 2)
                            {
                                if (pensionRow.dtmOptInEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                {
                                    strOptInDate = pensionRow.dtmOptInEnrolment.ToString("dd/MM/yyyy");
                                }
                            }

                            // Earnings are written for every row without comparing the row's pay
                            // period with vlngPayWM.
                            if (pensionRow.dblQualifyingEarnings > 0)
                            {
                                strTotalEarningsPerPRP = pensionRow.dblQualifyingEarnings.ToString("################0.00");
                            }
                            else
                            {
                                strTotalEarningsPerPRP = "0.00";
                            }

                            if (pensionRow.dblEePensionablePay > 0)
                            {
                                strPensionableEarningsPerPRP = pensionRow.dblEePensionablePay.ToString("################0.00");
                            }
                            else
                            {
                                strPensionableEarningsPerPRP = "0.00";
                            }

                            // Always empty in this layout.
                            strDateAEInformationReceived = "";

                            if (!blnSkip)
                            {
                                // Twenty-nine values in heading order, joined without quoting.
                                strFileLine = strRecordType + "," +
                                strTitle + "," +
                                strGender + "," +
                                strForenames + "," +
                                strForenameTwo + "," +
                                strSurname + "," +
                                strDOB + "," +
                                strNINumber + "," +
                                strEmployeeSchemeRef + "," +
                                strAddressLine1 + "," +
                                strAddressLine2 + "," +
                                strAddressLine3 + "," +
                                strAddressLine4 + "," +
                                strAddressLine5 + "," +
                                strHomePhoneNumber + "," +
                                strMobilePhoneNumber + "," +
                                strPersonalEmailAddress + "," +
                                strDateOfEmployment + "," +
                                strStartLeaveFlag + "," +
                                strEmploymentEnded + "," +
                                strAEWorkerGroup + "," +
                                strAEStatus + "," +
                                strAEDate + "," +
                                strSchemeJoinDate + "," +
                                strOptOutDate + "," +
                                strOptInDate + "," +
                                strTotalEarningsPerPRP + "," +
                                strPensionableEarningsPerPRP + "," +
                                strDateAEInformationReceived;


                                rlsFile.Add(strFileLine);

                                // Counts only lines actually written, so skipped leavers do not
                                // raise the trailer figure.
                                dblContributionsTotal++;
                            }
                        }

                        // 27 commas after "T" and the count give 29 fields. Twelve written lines,
                        // for example, give "T,12.00" followed by 27 commas.
                        GeneratePeoplesPensionTrailer(dblContributionsTotal, 27, out strFileTrailer);
                        rlsFile.Add(strFileTrailer);
                    }
                    else
                    {
                        blnReturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }
                }

                #endregion
            }
            catch (Exception ex)
            {
                // Exceptions are passed on to the caller.
                throw (ex);

            }

            return blnReturn;
        }



        /// <summary>
        /// File Format
        /// CompanyData (Header)
        /// Title, Forenames, Surname, NI number, Date of birth, Gender, Address line 1, Address line 2, Address line 3, Postcode, Daytime phone number, Mobile phone number, Email address, Pensionable salary (£), Employee payment (%), 
        /// Employer Payment (%), Site code, Is employee already in an alternative QWPS, Opt out date from alternative scheme, Is employee being assigned to NEST
        /// PensionData (Detail Lines)
        /// </summary>
        public bool ExportStandardLifeFullAssessByStandardLife(int vlngFKCompany, 
                                                               int vlngFKPensionFund, 
                                                               int vlngFKLUPayFrequency,
                                                               int vlngPayWM, 
                                                               bool blnUseStaffNumberAsUniqueID,
                                                               ref List<string> rlsFile,
                                                               ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            bool blnSkip = false;
            // Receives the payslip date looked up for each employee's deduction date.
            DateTime dtmPayslipDate = DateTime.MinValue;
            // Pay frequency description, looked up per row from vlngFKLUPayFrequency and passed to
            // GetNextPayslipDate.
            string strPayFrequency = "";
            // Holds the pay-frequency key handed to GetDerivedAnnualSalary: the row's
            // lngPKLUPayFrequency when positive, otherwise the employee's own
            // lngPKLUPayFrequencyEmployee.
            int intPayNumberWM = 0;

            // Helpers for company, text, employee, pay-calendar and pay-frequency lookups, all
            // local to this call.
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();
            clsEmployee objEmployee = new clsEmployee();
            clsPay objPay = new clsPay();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();

            // Placeholder company row until the lookup replaces it.
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();


            string strFileHeader = "";
            string strFileLine = "";
            string strTitle = "";
            string strForenames = "";
            string strSurname = "";
            string strDOB = "";
            string strNINumber = "";
            string strEmployeeSchemeRef = "";
            string strAddressLine1 = "";
            string strAddressLine2 = "";
            string strAddressLine3 = "";
            string strAddressLine5 = "";
            string strHomePhoneNumber = "";
            string strMobilePhoneNumber = "";
            string strPersonalEmailAddress = "";
            string strDateOfEmployment = "";
            string strAEWorkerGroup = "";
            string strSchemeJoinDate = "";
            // Percentage columns default to "0.00".
            string strContributionEmployee = "0.00";
            string strContributionEmployer = "0.00";
            string strGender = "";
            string strMemberAnnualSalary = "";
            string strMemberCeaseDate = "";
            string strDateSSPBegan = "";
            string strSetInAlternativeSchemeExcludedDate = "";
            string strPaySalarySacrificeSchemeAndSSPStarts = "";
            string strElecComms = "";


            try
            {
                // The company row must exist; without it no heading or data is written.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                if (blnReturn)
                {
                    #region File Header

                    // The heading is built from two strings. Its 25 names line up one-for-one with
                    // the 25 values joined at the end of each row.
                    strFileHeader = "Title, Forename(s), Surname, NI number, Date of birth, Retirement age, Gender, Date of joining company, Address line 1, Address line 2, Address line 3, Postcode, Daytime phone number, Mobile phone number, Email address, Pensionable salary (£), Employee payment (%),";
                    strFileHeader += "Employer Payment (%), Salary Exchange?, Site code, Payroll deduction date, Eligibility earnings, Is employee already in an alternative QWPS, Opt out date from alternative scheme, Is employee being assigned to NEST";

                    rlsFile.Add(strFileHeader);

                    #endregion

                    #region Data

                    // Here the query's return value is the emptiness test. A false result gives
                    // the no-records warning and a false return.
                    if (objPensionFund.GetPensionExportAllEmployeesByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport))
                    {
                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            #region Line Data

                            // Every field is reset per row because the variables are declared
                            // outside the loop.
                            blnSkip = false;
                            strFileLine = "";
                            strTitle = "";
                            strForenames = "";
                            strSurname = "";
                            strDOB = "";
                            strNINumber = "";
                            strEmployeeSchemeRef = "";
                            strAddressLine1 = "";
                            strAddressLine2 = "";
                            strAddressLine3 = "";
                            strAddressLine5 = "";
                            strHomePhoneNumber = "";
                            strMobilePhoneNumber = "";
                            strPersonalEmailAddress = "";
                            strDateOfEmployment = "";
                            strAEWorkerGroup = "";
                            strSchemeJoinDate = "";
                            strContributionEmployee = "0.00";
                            strContributionEmployer = "0.00";
                            strGender = "";
                            strMemberAnnualSalary = "";
                            strMemberCeaseDate = "";
                            strDateSSPBegan = "";
                            strSetInAlternativeSchemeExcludedDate = "";
                            strPaySalarySacrificeSchemeAndSSPStarts = "";
                            strElecComms = "";

                            // Only four titles are accepted in this layout. "Dr" or "Sir" is
                            // replaced by the gender-based default and draws a warning.
                            if (pensionRow.strTitle != "")
                            {
                                if (pensionRow.strTitle.ToLower() == "mr" || pensionRow.strTitle.ToLower() == "mrs" || pensionRow.strTitle.ToLower() == "miss" || pensionRow.strTitle.ToLower() == "ms")
                                {
                                    strTitle = pensionRow.strTitle;
                                }
                                else
                                {
                                    if (pensionRow.lngGender == 1)
                                    {
                                        strTitle = "Ms";
                                    }
                                    else
                                    {
                                        strTitle = "Mr";
                                    }

                                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Title", drw_tblCompany.strCompanyName, "An invalid title has been provided for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " a gender based default will be used.", clsEnum.enmMessageType.Warning)); 
                                }
                            }

                            // This first gender value is replaced further down, before the line is
                            // built.
                            if (pensionRow.lngGender == 1)
                            {
                                strGender = "F";
                            }
                            else
                            {
                                strGender = "M";
                            }

                            // The whole forenames text is kept together and cut to 30 characters;
                            // there is no split into first and other names here.
                            if (pensionRow.strForenames != "")
                            {
                                strForenames = objString.TruncateString(pensionRow.strForenames, 30);
                               
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Forename Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            // Surname is required and cut to 30, with no minimum-length rule.
                            if (pensionRow.strSurname != "")
                            {
                                strSurname = objString.TruncateString(pensionRow.strSurname, 30);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Surname Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error)); 
                            }

                            // In this layout a missing NI number is an error.
                            if (pensionRow.strNINumber != "")
                            {
                                strNINumber = pensionRow.strNINumber;
                              
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("NI Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no National Insurance number.", clsEnum.enmMessageType.Error));
                            }

                            // Date of birth is required. It also gives the retirement age, from
                            // GetRetirementAge with false for lngGender 0 and true for any other
                            // value. The result goes into strEmployeeSchemeRef, which fills the
                            // Retirement age column.
                            if (pensionRow.dtmDOB > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDOB = pensionRow.dtmDOB.ToString("dd/MM/yyyy");

                                if (pensionRow.lngGender == 0)
                                {
                                    strEmployeeSchemeRef = objEmployee.GetRetirementAge(pensionRow.dtmDOB, false).ToString();
                                }
                                else
                                {
                                    strEmployeeSchemeRef = objEmployee.GetRetirementAge(pensionRow.dtmDOB, true).ToString();
                                }
                            }
                            else
                            {
                                blnReturn = false;

                                // Without a date of birth, two errors are recorded: one for the
                                // date and one because the retirement age cannot be worked out.
                                rlsBLLMessage.Add(new clsBLLMessage("DOB Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Date of Birth.", clsEnum.enmMessageType.Error));
                                rlsBLLMessage.Add(new clsBLLMessage("Retriement Age", drw_tblCompany.strCompanyName, "Could not calculate retirement age for Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " due to missing Date of Birth.", clsEnum.enmMessageType.Error)); 
                            }

                            // The gender actually written is decided here: lngGender 0 gives "M"
                            // and any other value gives "F". A value of 2 therefore ends as "F",
                            // although the earlier test had produced "M".
                            if (pensionRow.lngGender == 0)
                            {
                                strGender = "M";
                            }
                            else
                            {
                                strGender = "F";
                            }

                            // The joining date is required and written as dd/MM/yyyy.
                            if (pensionRow.dtmJoinDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDateOfEmployment = pensionRow.dtmJoinDate.ToString("dd/MM/yyyy");
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Date of Joining Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no company Date of Joining.", clsEnum.enmMessageType.Error));
                            }

                            if (pensionRow.strAddress1 != "")
                            {
                                strAddressLine1 = objString.TruncateString(pensionRow.strAddress1, 30);

                                strAddressLine1 = strAddressLine1.Replace(",", " ");
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Address Line 1", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Address Line 1.", clsEnum.enmMessageType.Error)); 

                            }

                            if (pensionRow.strAddress2 != "")
                            {
                                strAddressLine2 = objString.TruncateString(pensionRow.strAddress2, 30);

                                strAddressLine2 = strAddressLine2.Replace(",", " ");
                            }

                            if (pensionRow.strAddress3 != "")
                            {
                                strAddressLine3 = objString.TruncateString(pensionRow.strAddress3, 30);

                                strAddressLine3 = strAddressLine3.Replace(",", " ");
                            }

                            // Postcode is optional and cut to 30 characters.
                            if (pensionRow.strPostcode != "")
                            {
                                strAddressLine5 = objString.TruncateString(pensionRow.strPostcode, 30);
                            }

                            // Phone numbers longer than two characters go to mobile when starting
                            // "07", otherwise to the daytime column, each cut to 15.
                            if (pensionRow.strPhoneNumber.Length > 2)
                            {
                                if (pensionRow.strPhoneNumber.Substring(0, 2) == "07")
                                {
                                    strMobilePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 15);
                                }
                                else
                                {
                                    strHomePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 15);
                                }
                            }


                            // Optional email, cut to 120 characters.
                            if (pensionRow.strEmailAddress != "")
                            {
                                strPersonalEmailAddress = objString.TruncateString(pensionRow.strEmailAddress, 120);
                            }

                            // Chooses the pay-frequency key for the salary calculation: the row's
                            // value if positive, otherwise the employee's.
                            if (pensionRow.lngPKLUPayFrequency > 0)
                            {
                                intPayNumberWM = pensionRow.lngPKLUPayFrequency;
                            }
                            else
                            {
                                intPayNumberWM = pensionRow.lngPKLUPayFrequencyEmployee;
                            }

                            // The annual salary comes from the salaried flag, salary, pay rate,
                            // standard hours and the chosen frequency key. It is converted with
                            // the default ToString, so it is not padded to two decimals like the
                            // other amounts.
                            strMemberAnnualSalary = objEmployee.GetDerivedAnnualSalary(pensionRow.blnSalaried, pensionRow.dblSalary, pensionRow.dblPayRate, pensionRow.dblStdHours, intPayNumberWM).ToString();
                             

                            // Employee and employer percentages are written to two decimals when
                            // positive, otherwise "0.00".
                            if (pensionRow.dblEePercent > 0)
                            {
                                strContributionEmployee = pensionRow.dblEePercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployee = "0.00";
                            }

                            if (pensionRow.dblErPercent > 0)
                            {
                                strContributionEmployer = pensionRow.dblErPercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployer = "0.00";
                            }

                            // The salary-exchange flag becomes the text "Yes" or "No".
                            if (pensionRow.blnSalaryExchange)
                            {
                                strElecComms = "Yes";
                            }
                            else
                            {
                                strElecComms = "No";
                            }


                            // An AE group of "", "(None)" or "(none)" leaves the Site code column
                            // blank without any message. Any other group is cut to 13 characters.
                            if (pensionRow.strAEGroup != "" && pensionRow.strAEGroup != "(None)" && pensionRow.strAEGroup != "(none)")
                            {
                                strAEWorkerGroup = objString.TruncateString(pensionRow.strAEGroup, 13);
                            }
                            else
                            {
                                strAEWorkerGroup = "";
                            }

                            // The payroll deduction date needs dtmDutyStart. When the postponement
                            // date is after dtmDutyStart it is passed to GetNextPayslipDate;
                            // otherwise dtmDutyStart is. A failed pay-frequency or payslip lookup
                            // records an error and leaves the column blank.
                            if (pensionRow.dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                // The pay frequency description is fetched again for every row
                                // from the same vlngFKLUPayFrequency.
                                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                                {
                                    if (pensionRow.dtmWorkerPostponeDate > pensionRow.dtmDutyStart)
                                    {
                                        if (objPay.GetNextPayslipDate(vlngFKCompany, strPayFrequency, pensionRow.dtmWorkerPostponeDate, ref dtmPayslipDate))
                                        {
                                            strSchemeJoinDate = dtmPayslipDate.ToString("dd/MM/yyyy");
                                        }
                                        else
                                        {
                                            blnReturn = false;

                                            rlsBLLMessage.Add(new clsBLLMessage("Payslip Date Retrieval", drw_tblCompany.strCompanyName, "Unable to retrieve the next payslip date for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + ".", clsEnum.enmMessageType.Error));
                                        }
                                    }
                                    else
                                    {
                                        if (objPay.GetNextPayslipDate(vlngFKCompany, strPayFrequency, pensionRow.dtmDutyStart, ref dtmPayslipDate))
                                        {
                                            strSchemeJoinDate = dtmPayslipDate.ToString("dd/MM/yyyy");
                                        }
                                        else
                                        {
                                            blnReturn = false;

                                            rlsBLLMessage.Add(new clsBLLMessage("Payslip Date Retrieval",drw_tblCompany.strCompanyName,"Unable to retrieve the next payslip date for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + ".", clsEnum.enmMessageType.Error));
                                        }
                                    }
                                }
                                else
                                {
                                    blnReturn = false;

                                    rlsBLLMessage.Add(new clsBLLMessage("Pay Frequency Conversion", drw_tblCompany.strCompanyName, "Unable to convert the pay frequency for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + ".", clsEnum.enmMessageType.Error)); 
                                }
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Company Staging Date Missing", drw_tblCompany.strCompanyName, "Company " + drw_tblCompany.strCompanyName + " does not have a company Staging Date set.", clsEnum.enmMessageType.Error));
                            }

                            // Pensionable pay fills the Eligibility earnings column when positive.
                            // Otherwise the column stays empty rather than "0.00".
                            if (pensionRow.dblEePensionablePay > 0)
                            {
                                strSetInAlternativeSchemeExcludedDate = pensionRow.dblEePensionablePay.ToString("################0.00");
                            }


                            // The qualifying-scheme-before-staging flag becomes "Yes" or "No" for
                            // the alternative-scheme question column.
                            if (pensionRow.blnEmpInQualifyingSchemePriorToStaging)
                            {
                                strPaySalarySacrificeSchemeAndSSPStarts = "Yes";
                            }
                            else
                            {
                                strPaySalarySacrificeSchemeAndSSPStarts = "No";
                            }

                            // The opt-out-date column is always empty and the final column is
                            // always "No".
                            strMemberCeaseDate = "";
                            strDateSSPBegan = "No";


                            #endregion

                            #region Finalise

                            if (!blnSkip)
                            {
                                // Twenty-five values in heading order, joined without quoting.
                                strFileLine = strTitle + "," +
                                strForenames + "," +
                                strSurname + "," +
                                strNINumber + "," +
                                strDOB + "," +
                                strEmployeeSchemeRef + "," +
                                strGender + "," +
                                strDateOfEmployment + "," +
                                strAddressLine1 + "," +
                                strAddressLine2 + "," +
                                strAddressLine3 + "," +
                                strAddressLine5 + "," +
                                strHomePhoneNumber + "," +
                                strMobilePhoneNumber + "," +
                                strPersonalEmailAddress + "," +
                                strMemberAnnualSalary + "," +
                                strContributionEmployee + "," +
                                strContributionEmployer + "," +
                                strElecComms + "," +
                                strAEWorkerGroup + "," +
                                strSchemeJoinDate + "," +
                                strSetInAlternativeSchemeExcludedDate + "," +
                                strPaySalarySacrificeSchemeAndSSPStarts + "," +
                                strMemberCeaseDate + "," +
                                strDateSSPBegan;


                                rlsFile.Add(strFileLine);
                            }

                            #endregion
                        }
                    }
                    else
                    {
                        blnReturn = false;

                        // Reached when the query reports no rows, giving a warning and a false
                        // result.
                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }


                    #endregion
                }
            }
            catch (Exception ex)
            {
                // Exceptions are passed on to the caller.
                throw (ex);

            }

            return blnReturn;
        }

        /// <summary>
        /// Lists the joiners of one fund for a pay reference period. The period is worked out here
        /// from vlngPayWM, and GetPensionExportJoinersByPensionFund selects rows for that date
        /// range. The heading and lines are written only when that query returns rows. Each line
        /// repeats the personal, address, salary and contribution fields of the full-assessment
        /// layout without a header or trailer record. It adds an eligibility flag and a potential
        /// membership start date taken either from the enrolment record or from
        /// GetPotentionalSchemeJoinDate.
        /// </summary>
        public bool ExportStandardLifePayrollAssessJoin(int vlngFKCompany,
                                                               int vlngFKPensionFund,
                                                               int vlngFKLUPayFrequency,
                                                               int vlngPayWM,
                                                               bool blnUseStaffNumberAsUniqueID,
                                                               ref List<string> rlsFile,
                                                               ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Lowered by any lookup or validation failure and never raised again.
            bool blnReturn = true;
            bool blnSkip = false;
            // Reused per row as the ref target for GetNextPayslipDate.
            DateTime dtmPayslipDate = DateTime.MinValue;
            string strPayFrequency = "";
            // Period definition taken from the company's blnPRPalignedToTaxperiod flag and passed
            // to GetPayReferencePeriod.
            int intWorkingPattern = 0;
            // Period bounds for the joiner query and the eligibility test. They stay at
            // DateTime.MinValue if the pay frequency cannot be resolved.
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;
            // Receives the potential scheme join date for employees without an active AE pension.
            DateTime dtmAutoEnrolJoinDate = DateTime.MinValue;

            // Helper objects, all local to this call.
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();
            clsEmployee objEmployee = new clsEmployee();
            clsPay objPay = new clsPay();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();

            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();

            // Placeholder company row until the lookup replaces it.
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();


            string strFileLine = "";
            string strTitle = "";
            string strForenames = "";
            string strSurname = "";
            string strDOB = "";
            string strNINumber = "";
            string strEmployeeSchemeRef = "";
            string strAddressLine1 = "";
            string strAddressLine2 = "";
            string strAddressLine3 = "";
            string strAddressLine5 = "";
            string strHomePhoneNumber = "";
            string strMobilePhoneNumber = "";
            string strPersonalEmailAddress = "";
            string strDateOfEmployment = "";
            string strAEWorkerGroup = "";
            string strSchemeJoinDate = "";
            string strContributionEmployee = "0.00";
            string strContributionEmployer = "0.00";
            string strGender = "";
            string strMemberAnnualSalary = "";
            string strElecComms = "";
            string strEligibleFlag = "";
            string strPPMemberStartsDate = "";


            try
            {
                #region Company Information

                // The company row supplies the PRP settings and the company key for the payslip
                // lookup, as well as the name in messages.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                #endregion

                if (blnReturn)
                {
                    #region Payslip Date

                    // The steps run in a fixed order because each feeds the next: frequency
                    // description, then working pattern, then the payslip date for vlngPayWM, then
                    // the period bounds. Unlike GeneratePeoplesPensionHeader, vlngPayWM is passed
                    // to GetPayReferencePeriod directly, without first converting the payslip date
                    // to a tax week or month.
                    if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                    {
                        // Converts the company's alignment flag into the working-pattern value by
                        // ref.
                        objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intWorkingPattern, drw_tblCompany.blnPRPalignedToTaxperiod);

                        // Finds the payslip date for pay period vlngPayWM of this frequency for
                        // the company.
                        objPay.GetPayslipDateFromPayPeriod(strPayFrequency, vlngPayWM, drw_tblCompany.lngPKCompany, ref dtmPayslipDate);

                        // The literal 0 and the company's lngenmPayPeriodPRPType are passed
                        // through as given; the period bounds come back by ref.
                        objPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPStart, ref dtmPRPEnd, vlngFKLUPayFrequency, vlngPayWM, 0, intWorkingPattern, (PayPeriodPRPType)drw_tblCompany.lngenmPayPeriodPRPType, vlngFKCompany);
                    }
                    else
                    {
                        blnReturn = false;
                        rlsBLLMessage.Add(new clsBLLMessage("Invalid Pay Frequency", drw_tblCompany.strCompanyName, "An invalid pay frequency has been provided and cannot be located.", clsEnum.enmMessageType.Error)); 
                    }

                    #endregion

                    //Pension Export
                    if (objPensionFund.GetPensionExportJoinersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref dtbl_vwPensionExport))
                    {
                        #region File Header

                        // Heading built from two strings, giving 23 names that match the 23 values
                        // joined for each row.
                        strFileLine = "Title, Forename(s), Surname, NI number, Date of birth, Retirement age, Gender, Date of joining company, Address line 1, Address line 2, Address line 3, Postcode, Daytime phone number, Mobile phone number, Email address,";
                        strFileLine += "Pensionable Salary (£), Employee Payment (%), Employer Payment (%), Salary exchange?, Site code, Payroll deduction date, Eligible?, Potential membership start date";

                        rlsFile.Add(strFileLine);
                        #endregion

                        #region Data

                        // One line per joiner row. A validation error adds a message but never
                        // stops the line being written.
                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            #region Line Data

                            // Per-row reset of every field.
                            blnSkip = false;
                            strFileLine = "";
                            strTitle = "";
                            strForenames = "";
                            strSurname = "";
                            strDOB = "";
                            strNINumber = "";
                            strEmployeeSchemeRef = "";
                            strAddressLine1 = "";
                            strAddressLine2 = "";
                            strAddressLine3 = "";
                            strAddressLine5 = "";
                            strHomePhoneNumber = "";
                            strMobilePhoneNumber = "";
                            strPersonalEmailAddress = "";
                            strDateOfEmployment = "";
                            strAEWorkerGroup = "";
                            strSchemeJoinDate = "";
                            strContributionEmployee = "0.00";
                            strContributionEmployer = "0.00";
                            strGender = "";
                            strMemberAnnualSalary = "";
                            strElecComms = "";
                            strEligibleFlag = "";
                            strPPMemberStartsDate = "";

                            // Four accepted titles are kept as given; others become "Ms" or "Mr"
                            // from lngGender, with a warning.
                            if (pensionRow.strTitle != "")
                            {
                                if (pensionRow.strTitle.ToLower() == "mr" || pensionRow.strTitle.ToLower() == "mrs" || pensionRow.strTitle.ToLower() == "miss" || pensionRow.strTitle.ToLower() == "ms")
                                {
                                    strTitle = pensionRow.strTitle;
                                }
                                else
                                {
                                    if (pensionRow.lngGender == 1)
                                    {
                                        strTitle = "Ms";
                                    }
                                    else
                                    {
                                        strTitle = "Mr";
                                    }

                                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Title", drw_tblCompany.strCompanyName, "An invalid title has been provided for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " a gender based default will be used.", clsEnum.enmMessageType.Warning)); 
                                }
                            }

                            if (pensionRow.lngGender == 1)
                            {
                                strGender = "F";
                            }
                            else
                            {
                                strGender = "M";
                            }

                            // Forenames are kept whole and cut to 30; they are required.
                            if (pensionRow.strForenames != "")
                            {
                                strForenames = objString.TruncateString(pensionRow.strForenames, 30);

                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Forename Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            // Surname is required and cut to 30.
                            if (pensionRow.strSurname != "")
                            {
                                strSurname = objString.TruncateString(pensionRow.strSurname, 30);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Surname Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));
                            }

                            // A missing NI number is an error in this layout.
                            if (pensionRow.strNINumber != "")
                            {
                                strNINumber = pensionRow.strNINumber;

                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("NI Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no National Insurance number.", clsEnum.enmMessageType.Error)); 
                            }

                            // Date of birth is required. The retirement age is computed from it
                            // with false for lngGender 0 and true otherwise, and written in the
                            // Retirement age column.
                            if (pensionRow.dtmDOB > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDOB = pensionRow.dtmDOB.ToString("dd/MM/yyyy");

                                if (pensionRow.lngGender == 0)
                                {
                                    strEmployeeSchemeRef = objEmployee.GetRetirementAge(pensionRow.dtmDOB, false).ToString();
                                }
                                else
                                {
                                    strEmployeeSchemeRef = objEmployee.GetRetirementAge(pensionRow.dtmDOB, true).ToString();
                                }
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("DOB Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Date of Birth.", clsEnum.enmMessageType.Error));
                                rlsBLLMessage.Add(new clsBLLMessage("Retriement Age", drw_tblCompany.strCompanyName, "Could not calculate retirement age for Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " due to missing Date of Birth.", clsEnum.enmMessageType.Error));
                            }

                            // The gender written is set here: lngGender 0 is "M" and every other
                            // value is "F".
                            if (pensionRow.lngGender == 0)
                            {
                                strGender = "M";
                            }
                            else
                            {
                                strGender = "F";
                            }

                            // The joining date is optional for joiners; a missing one leaves the
                            // column blank without an error.
                            if (pensionRow.dtmJoinDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDateOfEmployment = pensionRow.dtmJoinDate.ToString("dd/MM/yyyy");
                            }

                            if (pensionRow.strAddress1 != "")
                            {
                                strAddressLine1 = objString.TruncateString(pensionRow.strAddress1, 30);

                                strAddressLine1 = strAddressLine1.Replace(",", " ");
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Address Line 1", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Address Line 1.", clsEnum.enmMessageType.Error)); 

                            }

                            // Optional address lines are cut to 30 and have commas replaced by
                            // spaces.
                            if (pensionRow.strAddress2 != "")
                            {
                                strAddressLine2 = objString.TruncateString(pensionRow.strAddress2, 30);

                                strAddressLine2 = strAddressLine2.Replace(",", " ");
                            }

                            if (pensionRow.strAddress3 != "")
                            {
                                strAddressLine3 = objString.TruncateString(pensionRow.strAddress3, 30);

                                strAddressLine3 = strAddressLine3.Replace(",", " ");
                            }

                            // Optional postcode, cut to 30 characters.
                            if (pensionRow.strPostcode != "")
                            {
                                strAddressLine5 = objString.TruncateString(pensionRow.strPostcode, 30);
                            }

                            // Numbers longer than two characters are routed to mobile ("07"
                            // prefix) or daytime, each cut to 15.
                            if (pensionRow.strPhoneNumber.Length > 2)
                            {
                                if (pensionRow.strPhoneNumber.Substring(0, 2) == "07")
                                {
                                    strMobilePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 15);
                                }
                                else
                                {
                                    strHomePhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 15);
                                }
                            }


                            // Optional email, cut to 120 characters.
                            if (pensionRow.strEmailAddress != "")
                            {
                                strPersonalEmailAddress = objString.TruncateString(pensionRow.strEmailAddress, 120);
                            }

                            // The annual salary uses the row's lngPKLUPayFrequency directly. There
                            // is no fallback to the employee's own frequency as in the full
                            // assessment, and the value is converted with default formatting.
                            strMemberAnnualSalary = objEmployee.GetDerivedAnnualSalary(pensionRow.blnSalaried, pensionRow.dblSalary, pensionRow.dblPayRate, pensionRow.dblStdHours, pensionRow.lngPKLUPayFrequency).ToString();


                            // Percentages are formatted to two decimals when positive, else
                            // "0.00".
                            if (pensionRow.dblEePercent > 0)
                            {
                                strContributionEmployee = pensionRow.dblEePercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployee = "0.00";
                            }

                            if (pensionRow.dblErPercent > 0)
                            {
                                strContributionEmployer = pensionRow.dblErPercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployer = "0.00";
                            }

                            // Salary exchange becomes "Yes" or "No".
                            if (pensionRow.blnSalaryExchange)
                            {
                                strElecComms = "Yes";
                            }
                            else
                            {
                                strElecComms = "No";
                            }


                            // "", "(None)" and "(none)" leave Site code blank; any other AE group
                            // is cut to 13 characters.
                            if (pensionRow.strAEGroup != "" && pensionRow.strAEGroup != "(None)" && pensionRow.strAEGroup != "(none)")
                            {
                                strAEWorkerGroup = objString.TruncateString(pensionRow.strAEGroup, 13);
                            }
                            else
                            {
                                strAEWorkerGroup = "";
                            }

                            // The deduction date needs dtmDutyStart. GetNextPayslipDate receives
                            // the postponement date when it is after dtmDutyStart, otherwise
                            // dtmDutyStart itself.
                            if (pensionRow.dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                                {
                                    if (pensionRow.dtmWorkerPostponeDate > pensionRow.dtmDutyStart)
                                    {
                                        if (objPay.GetNextPayslipDate(vlngFKCompany, strPayFrequency, pensionRow.dtmWorkerPostponeDate, ref dtmPayslipDate))
                                        {
                                            strSchemeJoinDate = dtmPayslipDate.ToString("dd/MM/yyyy");
                                        }
                                        else
                                        {
                                            blnReturn = false;

                                            rlsBLLMessage.Add(new clsBLLMessage("Payslip Date Retrieval", drw_tblCompany.strCompanyName, "Unable to retrieve the next payslip date for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + ".", clsEnum.enmMessageType.Error));
                                        }
                                    }
                                    else
                                    {
                                        if (objPay.GetNextPayslipDate(vlngFKCompany, strPayFrequency, pensionRow.dtmDutyStart, ref dtmPayslipDate))
                                        {
                                            strSchemeJoinDate = dtmPayslipDate.ToString("dd/MM/yyyy");
                                        }
                                        else
                                        {
                                            blnReturn = false;

                                            rlsBLLMessage.Add(new clsBLLMessage("Payslip Date Retrieval", drw_tblCompany.strCompanyName, "Unable to retrieve the next payslip date for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + ".", clsEnum.enmMessageType.Error));
                                        }
                                    }
                                }
                                else
                                {
                                    blnReturn = false;

                                    rlsBLLMessage.Add(new clsBLLMessage("Pay Frequency Conversion", drw_tblCompany.strCompanyName, "Unable to convert the pay frequency for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + ".", clsEnum.enmMessageType.Error)); 
                                }
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Company Staging Date Missing", drw_tblCompany.strCompanyName, "Company " + drw_tblCompany.strCompanyName + " does not have a company Staging Date set.", clsEnum.enmMessageType.Error));
                            }

                            // An active AE pension gives Eligible "Yes" and uses the row's
                            // dtmTypeDate as the start date.
                            if (pensionRow.blnActiveAEPension)
                            {
                                strEligibleFlag = "Yes";
                                strPPMemberStartsDate = pensionRow.dtmTypeDate.ToString("dd/MM/yyyy");
                            }
                            else
                            {
                                // Other employees get a potential start date from the
                                // postponement, join and duty-start dates; rlsBLLMessage is passed
                                // by ref to that call. Eligible is "unknown" when the postponement
                                // date is after the period end and "No" otherwise. If the call
                                // fails, both columns stay blank.
                                if (objEmployeePensionFund.GetPotentionalSchemeJoinDate(pensionRow.dtmWorkerPostponeDate, pensionRow.dtmJoinDate, pensionRow.dtmDutyStart, ref dtmAutoEnrolJoinDate, ref rlsBLLMessage))
                                {
                                    strPPMemberStartsDate = dtmAutoEnrolJoinDate.ToString("dd/MM/yyyy");

                                    if (pensionRow.dtmWorkerPostponeDate > dtmPRPEnd)
                                    {
                                        strEligibleFlag = "unknown";
                                    }
                                    else
                                    {
                                        strEligibleFlag = "No";
                                    }
                                }
                            }

                            #endregion

                            #region Finalise

                            if (!blnSkip)
                            {
                                // Twenty-three values in heading order, joined without quoting.
                                strFileLine = strTitle + "," +
                                strForenames + "," +
                                strSurname + "," +
                                strNINumber + "," +
                                strDOB + "," +
                                strEmployeeSchemeRef + "," +
                                strGender + "," +
                                strDateOfEmployment + "," +
                                strAddressLine1 + "," +
                                strAddressLine2 + "," +
                                strAddressLine3 + "," +
                                strAddressLine5 + "," +
                                strHomePhoneNumber + "," +
                                strMobilePhoneNumber + "," +
                                strPersonalEmailAddress + "," +
                                strMemberAnnualSalary + "," +
                                strContributionEmployee + "," +
                                strContributionEmployer + "," +
                                strElecComms + "," +
                                strAEWorkerGroup + "," +
                                strSchemeJoinDate + "," +
                                strEligibleFlag + "," +
                                strPPMemberStartsDate;


                                rlsFile.Add(strFileLine);
                            }

                            #endregion
                        }
                        #endregion
                    }
                    else
                    {
                        // Reached when the joiner query reports no rows. Nothing, not even the
                        // heading, is written.
                        blnReturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }
                }
            }


            catch (Exception ex)
            {
                // Exceptions are passed on to the caller.
                throw (ex);

            }

            return blnReturn;
        }


        public bool ExportStandardLifePayrollAssessNewMemberComms(int vlngFKCompany,
                                                               int vlngFKPensionFund,
                                                               int vlngFKLUPayFrequency,
                                                               int vlngPayWM,
                                                               bool blnUseStaffNumberAsUniqueID,
                                                               ref List<string> rlsFile,
                                                               ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            bool blnSkip = false;
            DateTime dtmPayslipDate = DateTime.MinValue;
            string strPayFrequency = "";
            // Working-pattern value derived from the company's PRP alignment flag.
            int intWorkingPattern = 0;
            // Period bounds used both for the joiner query and for the postponement test that sets
            // Eligible to "unknown".
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;
            // Receives the potential scheme join date for employees who are neither auto-enrolled
            // nor in an active AE pension.
            DateTime dtmEstimatedSchemeDate = DateTime.MinValue;

            // Helper objects, local to this call.
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();
            clsEmployee objEmployee = new clsEmployee();
            clsPay objPay = new clsPay();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();

            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();

            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();


            string strFileLine = "";
            string strTitle = "";
            string strForenames = "";
            string strSurname = "";
            string strDOB = "";
            string strNINumber = "";
            string strAddressLine1 = "";
            string strAddressLine2 = "";
            string strAddressLine3 = "";
            string strAddressLine5 = "";
            string strContributionEmployee = "0.00";
            string strContributionEmployer = "0.00";
            string strElecComms = "";
            // Answer for the contract question: "Yes" only for the auto-enrolled activity,
            // otherwise "No".
            string strAEContractType = "";
            // Filled only for rows with an active AE pension; otherwise left blank.
            string strWaitingPeriod = "";
            string strEligibleFlag = "";
            string strPPMemberStartsDate = "";


            try
            {
                #region Company Information

                // A missing company blocks the whole export.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                #endregion

                if (blnReturn)
                {
                    #region Payslip Date

                    // The period is worked out as in the join export: frequency description,
                    // working pattern, payslip date for vlngPayWM, then GetPayReferencePeriod.
                    if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                    {
                        objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intWorkingPattern, drw_tblCompany.blnPRPalignedToTaxperiod);

                        objPay.GetPayslipDateFromPayPeriod(strPayFrequency, vlngPayWM, drw_tblCompany.lngPKCompany, ref dtmPayslipDate);

                        objPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPStart, ref dtmPRPEnd, vlngFKLUPayFrequency, vlngPayWM, 0, intWorkingPattern, (PayPeriodPRPType)drw_tblCompany.lngenmPayPeriodPRPType, vlngFKCompany);
                    }
                    else
                    {
                        blnReturn = false;
                        rlsBLLMessage.Add(new clsBLLMessage("Invalid Pay Frequency", drw_tblCompany.strCompanyName, "An invalid pay frequency has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                    }

                    #endregion

                    //Pension Export
                    if (objPensionFund.GetPensionExportJoinersByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, dtmPRPStart, dtmPRPEnd, ref dtbl_vwPensionExport))
                    {
                        #region File Header

                        // The heading is assembled from two strings before being added as the
                        // first line.
                        strFileLine = "Title, Forenames, Surname, NI number, Date of birth, Address line 1, Address line 2, Address line 3, Postcode";
                        strFileLine += "Pensionable Salary (£), Employee Payment (%), Employer Payment (%), Salary exchange?, Contract of employment?, Waiting period?, Eligible?, Potential membership start date,";
                        rlsFile.Add(strFileLine);
                        #endregion

                        #region Data

                        // Every joiner row produces a line. Errors add messages but never hold a
                        // line back.
                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            #region Line Data

                            // Per-row reset of each field.
                            blnSkip = false;
                            strFileLine = "";
                            strTitle = "";
                            strForenames = "";
                            strSurname = "";
                            strDOB = "";
                            strNINumber = "";
                            strAddressLine1 = "";
                            strAddressLine2 = "";
                            strAddressLine3 = "";
                            strAddressLine5 = "";
                            strContributionEmployee = "0.00";
                            strContributionEmployer = "0.00";
                            strElecComms = "";
                            strAEContractType = "";
                            strWaitingPeriod = "";
                            strEligibleFlag = "";
                            strPPMemberStartsDate = "";

                            // Four accepted titles are kept as given. Any other title is defaulted
                            // from lngGender with a warning.
                            if (pensionRow.strTitle != "")
                            {
                                if (pensionRow.strTitle.ToLower() == "mr" || pensionRow.strTitle.ToLower() == "mrs" || pensionRow.strTitle.ToLower() == "miss" || pensionRow.strTitle.ToLower() == "ms")
                                {
                                    strTitle = pensionRow.strTitle;
                                }
                                else
                                {
                                    if (pensionRow.lngGender == 1)
                                    {
                                        strTitle = "Ms";
                                    }
                                    else
                                    {
                                        strTitle = "Mr";
                                    }

                                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Title", drw_tblCompany.strCompanyName, "An invalid title has been provided for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " a gender based default will be used.", clsEnum.enmMessageType.Warning)); 
                                }
                            }

                            // Forenames are required, kept whole and cut to 30.
                            if (pensionRow.strForenames != "")
                            {
                                strForenames = objString.TruncateString(pensionRow.strForenames, 30);

                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Forename Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            // Surname is required and cut to 30.
                            if (pensionRow.strSurname != "")
                            {
                                strSurname = objString.TruncateString(pensionRow.strSurname, 30);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Surname Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            // A missing NI number is an error.
                            if (pensionRow.strNINumber != "")
                            {
                                strNINumber = pensionRow.strNINumber;

                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("NI Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no National Insurance number.", clsEnum.enmMessageType.Error)); 
                            }


                            if (pensionRow.strAddress1 != "")
                            {
                                strAddressLine1 = objString.TruncateString(pensionRow.strAddress1, 30);

                                strAddressLine1 = strAddressLine1.Replace(",", " ");
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Address Line 1", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Address Line 1.", clsEnum.enmMessageType.Error)); 

                            }

                            // Optional address lines are cut to 30 and have commas replaced.
                            if (pensionRow.strAddress2 != "")
                            {
                                strAddressLine2 = objString.TruncateString(pensionRow.strAddress2, 30);

                                strAddressLine2 = strAddressLine2.Replace(",", " ");
                            }

                            if (pensionRow.strAddress3 != "")
                            {
                                strAddressLine3 = objString.TruncateString(pensionRow.strAddress3, 30);

                                strAddressLine3 = strAddressLine3.Replace(",", " ");
                            }

                            // Optional postcode, cut to 30 characters.
                            if (pensionRow.strPostcode != "")
                            {
                                strAddressLine5 = objString.TruncateString(pensionRow.strPostcode, 30);
                            }

                            // Percentages use two decimals when positive, otherwise "0.00".
                            if (pensionRow.dblEePercent > 0)
                            {
                                strContributionEmployee = pensionRow.dblEePercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployee = "0.00";
                            }

                            if (pensionRow.dblErPercent > 0)
                            {
                                strContributionEmployer = pensionRow.dblErPercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployer = "0.00";
                            }

                            // Salary exchange becomes "Yes" or "No".
                            if (pensionRow.blnSalaryExchange)
                            {
                                strElecComms = "Yes";
                            }
                            else
                            {
                                strElecComms = "No";
                            }


                            // Three cases, tested in order. An auto-enrolled activity gives
                            // contract "Yes", a blank Eligible and the row's type date. Otherwise
                            // an active AE pension gives contract "No", Eligible "Yes", waiting
                            // period "No" and the type date. Otherwise contract is "No" and the
                            // potential join date decides the rest.
                            if (pensionRow.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled)
                            {
                                strAEContractType = "Yes";
                                strEligibleFlag = "";
                                strPPMemberStartsDate = pensionRow.dtmTypeDate.ToString("dd/MM/yyyy");
                            }
                            else if (pensionRow.blnActiveAEPension)
                            {
                                strAEContractType = "No";
                                strEligibleFlag = "Yes";
                                strWaitingPeriod = "No";
                                strPPMemberStartsDate = pensionRow.dtmTypeDate.ToString("dd/MM/yyyy");
                            }
                            else
                            {
                                strAEContractType = "No";

                                // On success the potential date is written, and Eligible is
                                // "unknown" when the postponement date is after the period end,
                                // else "No". On failure both stay blank.
                                if (objEmployeePensionFund.GetPotentionalSchemeJoinDate(pensionRow.dtmWorkerPostponeDate, pensionRow.dtmJoinDate, pensionRow.dtmDutyStart, ref dtmEstimatedSchemeDate, ref rlsBLLMessage))
                                {
                                    strPPMemberStartsDate = dtmEstimatedSchemeDate.ToString("dd/MM/yyyy");

                                    if (pensionRow.dtmWorkerPostponeDate > dtmPRPEnd)
                                    {
                                        strEligibleFlag = "unknown";
                                    }
                                    else
                                    {
                                        strEligibleFlag = "No";
                                    }
                                }
                            }

                            #endregion

                            #region Finalise

                            if (!blnSkip)
                            {
                                // Values are joined in a fixed order without quoting.
                                strFileLine = strTitle + "," +
                                strForenames + "," +
                                strSurname + "," +
                                strNINumber + "," +
                                strDOB + "," +
                                strAddressLine1 + "," +
                                strAddressLine2 + "," +
                                strAddressLine3 + "," +
                                strAddressLine5 + "," +
                                strContributionEmployee + "," +
                                strContributionEmployer + "," +
                                strElecComms + "," +
                                strAEContractType + "," +
                                strWaitingPeriod + "," +
                                strEligibleFlag + "," +
                                strPPMemberStartsDate;


                                rlsFile.Add(strFileLine);
                            }

                            #endregion
                        }
                        #endregion
                    }
                    else
                    {
                        // An empty joiner result gives a warning and a false result, with nothing
                        // written.
                        blnReturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }
                }
            }


            catch (Exception ex)
            {
                // Exceptions are passed on to the caller.
                throw (ex);

            }

            return blnReturn;
        }


        /// <summary>
        /// Writes one contribution line per employee of the fund for the pay period, under a single
        /// 17-name heading and with no header or trailer record. Each line carries member name, NI
        /// number, plan number, period pensionable pay and percentages. It also carries the
        /// employer and employee amounts, leaving or opt-out details, a zero-payment reason and,
        /// for new joiners in the period, joining details. The pay reference period is worked out
        /// from vlngPayWM as in the join exports and decides which auto-enrolled employees count as
        /// new joiners.
        /// </summary>
        public bool ExportStandardLifeContributions(int vlngFKCompany,
                                                               int vlngFKPensionFund,
                                                               int vlngFKLUPayFrequency,
                                                               int vlngPayWM,
                                                               bool blnUseStaffNumberAsUniqueID,
                                                               ref List<string> rlsFile,
                                                               ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            bool blnSkip = false;
            DateTime dtmPayslipDate = DateTime.MinValue;
            // Receives the last payslip date looked up for opt-outs.
            DateTime dtmLastPayslipDate = DateTime.MinValue;
            string strPayFrequency = "";
            // Working-pattern value from the company's PRP alignment flag, passed into
            // GetPayReferencePeriod.
            int intWorkingPattern = 0;
            // Period bounds: the new-joiner test uses start inclusive and end exclusive.
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;

            // Helpers, including the history object used to decide whether a row counts as
            // enrolled.
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();
            clsEmployee objEmployee = new clsEmployee();
            clsPay objPay = new clsPay();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();

            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();

            // Placeholder company row until the lookup replaces it.
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();


            string strFileLine = "";
            string strForenames = "";
            string strNINumber = "";
            string strEmployeeSchemeRef = "";
            string strRegularEmployer = "";
            string strRegularMember = "";
            string strMemberAnnualSalary = "";
            string strContributionEmployee = "";
            string strContributionEmployer = "";
            string strContributionEmployerElec = "";
            string strContributionEmployeeElec = "";
            string strMemberCeaseDate = "";
            string strDateSSPBegan = "";
            string strStatWorkingPattern = "";
            string strSiteMovingTo = "";
            string strMaternityLeaveEndDate = "";
            string strDateOfJoining = "";
            string strJoinType = "";


            try
            {
                #region Company Information

                // The company lookup and the period calculation both run before the heading.
                // Either one failing leaves blnReturn false and the file empty.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                #region Payslip Date

                // Frequency description, working pattern, payslip date for vlngPayWM, then period
                // bounds, in that order because each step feeds the next.
                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                {
                    objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intWorkingPattern, drw_tblCompany.blnPRPalignedToTaxperiod);

                    objPay.GetPayslipDateFromPayPeriod(strPayFrequency, vlngPayWM, drw_tblCompany.lngPKCompany, ref dtmPayslipDate);

                    objPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPStart, ref dtmPRPEnd, vlngFKLUPayFrequency, vlngPayWM, 0, intWorkingPattern, (PayPeriodPRPType)drw_tblCompany.lngenmPayPeriodPRPType, vlngFKCompany);
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Pay Frequency", drw_tblCompany.strCompanyName, "An invalid pay frequency has been provided and cannot be located.", clsEnum.enmMessageType.Error)); 
                }

                #endregion
                #endregion

                if (blnReturn)
                {
                    #region File Header
                    // The 17 heading names line up with the 17 joined values. strDateSSPBegan
                    // fills Reason for leaving, strStatWorkingPattern fills Last payroll date and
                    // strMaternityLeaveEndDate fills Zero payment reason.
                    strFileLine = "Member name, NI number, Plan number, Regular (employer), Regular (member net), Salary, Member %, Employer %, One-off (employer), One-off (member), Date of leaving, Reason for leaving, Last payroll date, Site moving to, Zero payment reason, Date of joining, Join type";

                    rlsFile.Add(strFileLine);
                    #endregion

                    // The query's return value is the emptiness test. A false result gives the
                    // no-records warning.
                    if (objPensionFund.GetPensionExportAllEmployeesByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport))
                    {
                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            #region Line Data

                            // Per-row reset of every field.
                            blnSkip = false;
                            strFileLine = "";
                            strForenames = "";
                            strNINumber = "";
                            strEmployeeSchemeRef = "";
                            strRegularEmployer = "";
                            strRegularMember = "";
                            strMemberAnnualSalary = "";
                            strContributionEmployee = "";
                            strContributionEmployer = "";
                            strContributionEmployerElec = "";
                            strContributionEmployeeElec = "";
                            strMemberCeaseDate = "";
                            strDateSSPBegan = "";
                            strStatWorkingPattern = "";
                            strSiteMovingTo = "";
                            strMaternityLeaveEndDate = "";
                            strDateOfJoining = "";
                            strJoinType = "";

                            #region Member Name

                            // Both parts of the name are required and each is cut to 30, so the
                            // joined name with its separating space is at most 61 characters.
                            if (pensionRow.strForenames != "" && pensionRow.strSurname != "")
                            {
                                strForenames = objString.TruncateString(pensionRow.strForenames, 30) + " " + objString.TruncateString(pensionRow.strSurname, 30);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Name Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            #endregion

                            #region NI Number

                            // A missing NI number is an error.
                            if (pensionRow.strNINumber != "")
                            {
                                strNINumber = pensionRow.strNINumber;

                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("NI Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no National Insurance number.", clsEnum.enmMessageType.Error)); 
                            }

                            #endregion

                            #region Plan Number

                            // A stored scheme reference is used as the plan number, cut to 15,
                            // with no joining details. Otherwise, an employee whose enrolment type
                            // counts as enrolled and whose type date falls from the period start
                            // up to, but not including, the period end gets "new joiner", the type
                            // date and "new member". Anyone else gets a blank plan number without
                            // an error.
                            if (pensionRow.strEmployeeSchemeRef != "")
                            {
                                strEmployeeSchemeRef = objString.TruncateString(pensionRow.strEmployeeSchemeRef, 15);
                                strDateOfJoining = "";
                                strJoinType = "";
                            }
                            else if (objAutoEnrolHistory.IsEnrolledInAutoEnrolmentPensionScheme(pensionRow.lngAutoEnrolType) && pensionRow.dtmTypeDate >= dtmPRPStart && pensionRow.dtmTypeDate < dtmPRPEnd)
                            {
                                strEmployeeSchemeRef = "new joiner";
                                strDateOfJoining = pensionRow.dtmTypeDate.ToString("dd/MM/yyyy");
                                strJoinType = "new member";
                            }

                            #endregion

                            #region Salary

                            // The Salary column carries the period's pensionable pay, or "0.00"
                            // when there is none.
                            if (pensionRow.dblEePensionablePay > 0)
                            {
                                strMemberAnnualSalary = pensionRow.dblEePensionablePay.ToString("################0.00");
                            }
                            else
                            {
                                strMemberAnnualSalary = "0.00";
                            }

                            #endregion

                            #region Member Contribution

                            // The member and employer percentages are written to two decimals when
                            // positive.
                            if (pensionRow.dblEePercent > 0)
                            {
                                strContributionEmployee = pensionRow.dblEePercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployee = "0.00";
                            }

                            #endregion

                            #region Employer Contribution

                            if (pensionRow.dblErPercent > 0)
                            {
                                strContributionEmployer = pensionRow.dblErPercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployer = "0.00";
                            }

                            #endregion
                            #region Member Salary Contribution

                            // The one-off columns carry the period amounts. The employer amount
                            // comes from dblMPER and is written first, the member amount from
                            // dblMPEE second.
                            if (pensionRow.dblMPEE > 0)
                            {
                                strContributionEmployeeElec = pensionRow.dblMPEE.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployeeElec = "0.00";
                            }

                            #endregion

                            #region Employer Salary Contribution

                            if (pensionRow.dblMPER > 0)
                            {
                                strContributionEmployerElec = pensionRow.dblMPER.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployerElec = "0.00";
                            }

                            #endregion

                            #region Date of Leaving

                            // A recorded leave date fills Date of leaving. The reason is "death"
                            // for the deceased payroll status and "left company" otherwise, and
                            // the row's pay date becomes the last payroll date.
                            if (pensionRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strMemberCeaseDate = pensionRow.dtmLeaveDate.ToString("dd/MM/yyyy");

                                if (pensionRow.lngPKLUPayrollStatus == (int)PayrollStatus.Deceased)
                                {
                                    strDateSSPBegan = "death";
                                }
                                else
                                {
                                    strDateSSPBegan = "left company";
                                }

                                strStatWorkingPattern = pensionRow.dtmPayDate.ToString("dd/MM/yyyy");
                                

                                if (pensionRow.dtmLeaveDate < dtmPRPStart)
                                {
                                    blnSkip = true;
                                }
                            }
                            else
                            {
                                strMemberCeaseDate = "";
                            }

                            #endregion

                            // An opt-out activity overrides any leaving details: the type date
                            // becomes Date of leaving, the reason becomes "left scheme", and the
                            // last payroll date comes from GetLastPayslipDate for the company,
                            // frequency and period start. A failed lookup records an error.
                            if (pensionRow.lngAutoEnrolType == (int)GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment)
                            {
                                strMemberCeaseDate = pensionRow.dtmTypeDate.ToString("dd/MM/yyyy");
                                strDateSSPBegan = "left scheme";

                                if (objPay.GetLastPayslipDate(vlngFKCompany, strPayFrequency, dtmPRPStart, ref dtmLastPayslipDate))
                                {
                                    strStatWorkingPattern = dtmLastPayslipDate.ToString("dd/MM/yyyy");
                                }
                                else
                                {
                                    blnReturn = false;

                                    rlsBLLMessage.Add(new clsBLLMessage("Last Payslip Date Error", drw_tblCompany.strCompanyName, "Unable to locate the last payslip date for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + ".", clsEnum.enmMessageType.Error));
                                }
                            }


                            // Always empty.
                            strSiteMovingTo = "";

                            // Any positive dblSMP, dblSharedPL or dblSPP amount writes "maternity"
                            // as the zero-payment reason; otherwise the column stays blank.
                            if (pensionRow.dblSMP > 0)
                            {
                                strMaternityLeaveEndDate = "maternity";
                            }
                            else if (pensionRow.dblSharedPL > 0)
                            {
                                strMaternityLeaveEndDate = "maternity";
                            }
                            else if (pensionRow.dblSPP > 0)
                            {
                                strMaternityLeaveEndDate = "maternity";
                            }

                            if (vlngPayWM != pensionRow.lngTaxWM)
                            {
                                blnSkip = false;
                            }

                            #endregion

                            #region Finalise

                            if (!blnSkip)
                            {
                                // Seventeen values in heading order, joined without quoting.
                                strFileLine = strForenames + "," +
                                strNINumber + "," +
                                strEmployeeSchemeRef + "," +
                                strRegularEmployer + "," +
                                strRegularMember + "," +
                                strMemberAnnualSalary + "," +
                                strContributionEmployee + "," +
                                strContributionEmployer + "," +
                                strContributionEmployerElec + "," +
                                strContributionEmployeeElec + "," +
                                strMemberCeaseDate + "," +
                                strDateSSPBegan + "," +
                                strStatWorkingPattern + "," +
                                strSiteMovingTo + "," +
                                strMaternityLeaveEndDate + "," +
                                strDateOfJoining + "," +
                                strJoinType;


                                rlsFile.Add(strFileLine);
                            }

                            #endregion
                        }
                    }
                    else
                    {
                        // An empty query result gives a warning and a false result after the
                        // heading has been written.
                        blnReturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }
                }

            }


            catch (Exception ex)
            {
                // Exceptions are passed on to the caller.
                throw (ex);

            }

            return blnReturn;
        }

        public bool ExportScottishWidows(int vlngFKCompany,
                                         int vlngFKPensionFund,
                                         int vlngFKLUPayFrequency,
                                         int vlngPayWM,
                                         bool blnUseStaffNumberAsUniqueID,
                                         ref List<string> rlsFile,
                                         ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            // Set for rows without a pay date and for earlier-period leavers; such rows are not
            // written.
            bool blnSkip = false;
            DateTime dtmPayslipDate = DateTime.MinValue;
            string strPayFrequency = "";
            // Working-pattern value from the company's PRP alignment flag.
            int intWorkingPattern = 0;
            // Period bounds used to recognise leavers from before this period.
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;
            int intCount_Address = 0;

            // Helper objects, local to this call.
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsString objString = new clsString();
            clsEmployee objEmployee = new clsEmployee();
            clsPay objPay = new clsPay();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();


            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();

            // Placeholder company row until the lookup replaces it.
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();


            string strFileLine = "";
            string strEmployeeID = "";
            string strTitle = "";
            string strForenames = "";
            string strSurname = "";
            string strDOB = "";
            string strGender = "";
            string strNINumber = "";
            string strNationality = "";
            string strAddressLine1 = "";
            string strAddressLine2 = "";
            string strAddressLine3 = "";
            string strAddressLine4 = "";
            string strAddressLine5 = "";
            string strInScopeOfAE = "";
            string strPhoneNumber = "";
            string strPersonalEmailAddress = "";
            string strContractualSchemeJoinDate = "";
            string strRequestedSchemeJoinDate = "";
            string strOptOutDate = "";
            string strMemberCessationDate = "";
            string strDeathDate = "";
            string strEmploymentTerminationDate = "";
            string strPayGroup = "";
            string strEmploymentStartDate = "";
            string strAEWorkerGroup = "";
            string strPayDate = "";
            string strTotalAssessmentEarnings = "";
            string strTotalPensionableEarnings = "";
            string strContributionEmployee = "";
            string strContributionEmployer = "";
            string strRegularEmployer = "";
            string strRegularEmployee = "";
            string strSingleEmployer = "";


            try
            {
               
                #region File Header
                // The heading is added before any lookup, so it is present even when the company
                // or pay frequency turns out to be invalid.
                strFileLine = "Employee ID,Title,First Name,Last Name,Birth date,Gender,NI Number,Nationality,Address Line 1,Address Line 2,Address Line 3,Address Line 4,Postcode,In Scope of AE,Telephone Number,Email Address,Contractual Scheme Join Date,Requested Scheme Join Date,Opt Out Date,Member Cessation Date,Death Date,Employment Termination Date,Pension Provider Worker Group,Employment Start Date,Pay Group,Pay Date,Total Assessment Earnings,Total Pensionable Earnings,Employer Contribution Percentage,Employee Contribution Percentage,Employer Regular Contribution Amount,Employee Regular Contribution Amount,Employer Single Contribution Amount,Employee Single Contribution Amount";

                rlsFile.Add(strFileLine);

                // A missing company lowers blnReturn, which prevents the data query.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                #region Payslip Date

                // Period bounds are worked out from the payslip date for vlngPayWM, as in the
                // other exports that compute their own period.
                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                {
                    objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intWorkingPattern, drw_tblCompany.blnPRPalignedToTaxperiod);

                    objPay.GetPayslipDateFromPayPeriod(strPayFrequency, vlngPayWM, drw_tblCompany.lngPKCompany, ref dtmPayslipDate);

                    objPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPStart, ref dtmPRPEnd, vlngFKLUPayFrequency, vlngPayWM, 0, intWorkingPattern, (PayPeriodPRPType)drw_tblCompany.lngenmPayPeriodPRPType, vlngFKCompany);
                }
                else
                {
                    blnReturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Pay Frequency", drw_tblCompany.strCompanyName, "An invalid pay frequency has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                #endregion
                #endregion

                if (blnReturn)
                {
                    // The query's return value doubles as the emptiness test.
                    if (objPensionFund.GetPensionExportAllEmployeesByPensionFund(vlngFKPensionFund, vlngFKLUPayFrequency, vlngPayWM, ref dtbl_vwPensionExport))
                    {
                        #region Data

                        foreach (dstxPensionExport.vwPensionExportRow pensionRow in dtbl_vwPensionExport)
                        {
                            #region Line Data

                            // Per-row reset of the skip flag, the address counter and every field.
                            blnSkip = false;
                            intCount_Address = 0;
                            strFileLine = "";
                            strEmployeeID = "";
                            strTitle = "";
                            strForenames = "";
                            strSurname = "";
                            strDOB = "";
                            strGender = "";
                            strNINumber = "";
                            strNationality = "";
                            strAddressLine1 = "";
                            strAddressLine2 = "";
                            strAddressLine3 = "";
                            strAddressLine4 = "";
                            strAddressLine5 = "";
                            strInScopeOfAE = "";
                            strPhoneNumber = "";
                            strPersonalEmailAddress = "";
                            strContractualSchemeJoinDate = "";
                            strRequestedSchemeJoinDate = "";
                            strOptOutDate = "";
                            strMemberCessationDate = "";
                            strDeathDate = "";
                            strEmploymentTerminationDate = "";
                            strPayGroup = "";
                            strEmploymentStartDate = "";
                            strAEWorkerGroup = "";
                            strPayDate = "";
                            strTotalAssessmentEarnings = "";
                            strTotalPensionableEarnings = "";
                            strContributionEmployee = "";
                            strContributionEmployer = "";
                            strRegularEmployer = "";
                            strRegularEmployee = "";
                            strSingleEmployer = "";

                            #region Employee ID

                            // The employee ID is the staff number, which is required when chosen,
                            // or the IRPR number, either cut to 200 characters.
                            if (blnUseStaffNumberAsUniqueID)
                            {
                                if (pensionRow.strStaffNo != "")
                                {
                                    strEmployeeID = objString.TruncateString(pensionRow.strStaffNo,200);
                                }
                                else
                                {
                                    blnReturn = false;
                                    rlsBLLMessage.Add(new clsBLLMessage("Staff Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no staff number for unique identifier.", clsEnum.enmMessageType.Error));
                                }
                            }
                            else
                            {
                                strEmployeeID = objString.TruncateString(pensionRow.strIRPRNumber,200);
                            }

                            #endregion

                            #region Title

                            // Five titles are accepted here, including "Dr" but not "Sir"; others
                            // are defaulted from lngGender with a warning.
                            if (pensionRow.strTitle != "")
                            {
                                if (pensionRow.strTitle.ToLower() == "mr" || pensionRow.strTitle.ToLower() == "mrs" || pensionRow.strTitle.ToLower() == "miss" || pensionRow.strTitle.ToLower() == "ms" || pensionRow.strTitle.ToLower() == "dr")
                                {
                                    strTitle = pensionRow.strTitle;
                                }
                                else
                                {
                                    if (pensionRow.lngGender == 1)
                                    {
                                        strTitle = "Ms";
                                    }
                                    else
                                    {
                                        strTitle = "Mr";
                                    }

                                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Title", drw_tblCompany.strCompanyName, "An invalid title has been provided for employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " a gender based default will be used.", clsEnum.enmMessageType.Warning)); 
                                }
                            }

                            #endregion

                            #region Gender

                            // lngGender 1 gives "F", any other value "M".
                            if (pensionRow.lngGender == 1)
                            {
                                strGender = "F";
                            }
                            else
                            {
                                strGender = "M";
                            }

                            #endregion

                            #region Contact Details

                            // Forenames are required, kept whole and cut to 25 characters.
                            if (pensionRow.strForenames != "")
                            {
                                strForenames = objString.TruncateString(pensionRow.strForenames, 25);

                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Forename Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            // Surname is required and cut to 30.
                            if (pensionRow.strSurname != "")
                            {
                                strSurname = objString.TruncateString(pensionRow.strSurname, 30);
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("Surname Missing", drw_tblCompany.strCompanyName, "Employee PK: " + pensionRow.lngPKEmployee, clsEnum.enmMessageType.Error));  
                            }

                            // A missing date of birth is an error in this layout.
                            if (pensionRow.dtmDOB > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strDOB = pensionRow.dtmDOB.ToString("dd/MM/yyyy");
                            }
                            else
                            {
                                blnReturn = false;  
                                rlsBLLMessage.Add(new clsBLLMessage("DOB Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " is missing a Date of Birth.", clsEnum.enmMessageType.Error));  
                            }

                            // A missing NI number is an error.
                            if (pensionRow.strNINumber != "")
                            {
                                strNINumber = pensionRow.strNINumber;

                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("NI Number Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no National Insurance number.", clsEnum.enmMessageType.Error)); 
                            }

                            #endregion

                            #region Address

                            // The Nationality column is always empty.
                            strNationality = "";

                            if (pensionRow.strAddress1 != "")
                            {
                                strAddressLine1 = objString.TruncateString(pensionRow.strAddress1, 24);

                                strAddressLine1 = strAddressLine1.Replace(",", " ");
                                intCount_Address++;
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Address Line 1", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Address Line 1.", clsEnum.enmMessageType.Error)); 
                            }

                            if (pensionRow.strAddress2 != "")
                            {
                                strAddressLine2 = objString.TruncateString(pensionRow.strAddress2, 24);

                                strAddressLine2 = strAddressLine2.Replace(",", " ");
                                intCount_Address++;
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Address Line 2", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no Address Line 2.", clsEnum.enmMessageType.Error));
                            }

                            if (pensionRow.strAddress3 != "")
                            {
                                strAddressLine3 = objString.TruncateString(pensionRow.strAddress3, 24);

                                strAddressLine3 = strAddressLine3.Replace(",", " ");

                                intCount_Address++;
                            }

                            if (pensionRow.strAddress4 != "")
                            {
                                strAddressLine4 = objString.TruncateString(pensionRow.strAddress4, 24);

                                strAddressLine4 = strAddressLine4.Replace(",", " ");

                                intCount_Address++;
                            }

                            if (intCount_Address < 2)
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Insufficent Address Information", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " must have 3 lines of address.", clsEnum.enmMessageType.Error)); 
                            }

                            // Optional postcode, cut to 8 characters and not counted.
                            if (pensionRow.strPostcode != "")
                            {
                                strAddressLine5 = objString.TruncateString(pensionRow.strPostcode, 8);
                            }

                            #endregion

                            #region In Scope Of Auto Enrolment

                            // Every row is reported as in scope with "Y".
                            strInScopeOfAE = "Y";

                            #endregion

                            #region Contact Phone Numbers

                            // Any phone number longer than one character goes into the single
                            // telephone column, cut to 20.
                            if (pensionRow.strPhoneNumber.Length > 1)
                            {
                                strPhoneNumber = objString.TruncateString(pensionRow.strPhoneNumber, 20);
                            }

                            #endregion

                            #region Email Address

                            // Optional email, cut to 50 characters.
                            if (pensionRow.strEmailAddress != "")
                            {
                                strPersonalEmailAddress = objString.TruncateString(pensionRow.strEmailAddress, 50);
                            }

                            #endregion

                            #region Dates

                            // The contractual and requested join dates, the opt-out date and the
                            // pension end date are each written only when later than the default
                            // column value.
                            if (pensionRow.dtmContractualEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strContractualSchemeJoinDate = pensionRow.dtmContractualEnrolment.ToString("dd/MM/yyyy");
                            }

                            if (pensionRow.dtmOptInEnrolment > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strRequestedSchemeJoinDate = pensionRow.dtmOptInEnrolment.ToString("dd/MM/yyyy");
                            }

                            if (pensionRow.dtmJobholderOptOut > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strOptOutDate = pensionRow.dtmJobholderOptOut.ToString("dd/MM/yyyy");
                            }

                            if (pensionRow.dtmPensionEndDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strMemberCessationDate = pensionRow.dtmPensionEndDate.ToString("dd/MM/yyyy");
                            }

                            // The deceased payroll status writes the leave date as the Death Date.
                            // Other leavers are left out when their leave date is before the
                            // period start; otherwise the leave date becomes the Employment
                            // Termination Date.
                            if (pensionRow.lngPKLUPayrollStatus == (int) PayrollStatus.Deceased)
                            {
                                strDeathDate = pensionRow.dtmLeaveDate.ToString("dd/MM/yyyy");
                            }
                            else if (pensionRow.dtmLeaveDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                if (pensionRow.dtmLeaveDate < dtmPRPStart)
                                {
                                    blnSkip = true;
                                }
                                else
                                {
                                    strEmploymentTerminationDate = pensionRow.dtmLeaveDate.ToString("dd/MM/yyyy");
                                }
                            }

                            #endregion

                            #region AE Worker Group

                            // "", "(None)" and "(none)" count as missing and record an error. Any
                            // other AE group is cut to 50 characters.
                            if (pensionRow.strAEGroup != "" && pensionRow.strAEGroup != "(None)" && pensionRow.strAEGroup != "(none)")
                            {
                                strAEWorkerGroup = objString.TruncateString(pensionRow.strAEGroup, 50);
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("AE Group Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no AE Group specified.", clsEnum.enmMessageType.Error)); 
                            }

                            #endregion

                            #region Employee Join Date

                            // The employment start date is required in this layout.
                            if (pensionRow.dtmJoinDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strEmploymentStartDate = pensionRow.dtmJoinDate.ToString("dd/MM/yyyy");
                            }
                            else
                            {
                                blnReturn = false;

                                rlsBLLMessage.Add(new clsBLLMessage("Join Date Missing", drw_tblCompany.strCompanyName, "Employee " + pensionRow.strForenames + " " + pensionRow.strSurname + " has no join date specified.", clsEnum.enmMessageType.Error));
                            }

                            #endregion

                            #region Pay Group

                            // The payment source, unless empty or a "(None)" marker, becomes the
                            // pay group cut to 30. It is optional.
                            if (pensionRow.strPaymentSource != "" && pensionRow.strPaymentSource != "(None)" && pensionRow.strPaymentSource != "(none)")
                            {
                                strPayGroup = objString.TruncateString(pensionRow.strPaymentSource, 30);
                            }

                            #endregion

                            #region Pay Date
                            // A row without a pay date is left out of the file without any
                            // message.
                            if (pensionRow.dtmPayDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                            {
                                strPayDate = pensionRow.dtmPayDate.ToString("dd/MM/yyyy");
                            }
                            else 
                            { 
                                blnSkip = true; 
                            }
                            #endregion

                            #region Total Assessed Earnings
                    
                            // Earnings and pensionable pay are written to two decimals when
                            // positive, otherwise "0.00".
                            if (pensionRow.dblQualifyingEarnings > 0)
                            {
                                strTotalAssessmentEarnings = pensionRow.dblQualifyingEarnings.ToString("################0.00");
                            }
                            else
                            {
                                strTotalAssessmentEarnings = "0.00";
                            }
                            #endregion

                            #region Pensionable Earnings
                            if (pensionRow.dblEePensionablePay > 0)
                            {
                                strTotalPensionableEarnings = pensionRow.dblEePensionablePay.ToString("################0.00");
                            }
                            else
                            {
                                strTotalPensionableEarnings = "0.00";
                            }

                            #endregion

                            #region Employee Contribution

                            // Percentages are formatted to two decimals when positive.
                            if (pensionRow.dblEePercent > 0)
                            {
                                strContributionEmployee = pensionRow.dblEePercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployee = "0.00";
                            }

                            #endregion

                            #region Employer Contribution

                            if (pensionRow.dblErPercent > 0)
                            {
                                strContributionEmployer = pensionRow.dblErPercent.ToString("################0.00");
                            }
                            else
                            {
                                strContributionEmployer = "0.00";
                            }
                            #endregion

                            #region Regular Contributions
                            if (pensionRow.dblErPercent == 0 && pensionRow.dblEePercent == 0)
                            {
                                strRegularEmployee = pensionRow.dblFundMPEE.ToString("################0.00");
                                strRegularEmployer = pensionRow.dblFundMPER.ToString("################0.00");
                            }

                            // The regular amounts written are the row's dblMPEE and dblMPER, each
                            // formatted to two decimals when positive and "0.00" otherwise.
                            if (pensionRow.dblMPEE > 0)
                            {
                                strRegularEmployee = pensionRow.dblMPEE.ToString("################0.00");
                            }
                            else
                            {
                                strRegularEmployee = "0.00";
                            }

                            if (pensionRow.dblMPER > 0)
                            {
                                strRegularEmployer = pensionRow.dblMPER.ToString("################0.00");
                            }
                            else
                            {
                                strRegularEmployer = "0.00";
                            }

                            #endregion

                           
                            #endregion

                            #region Finalise

                            if (!blnSkip)
                            {
                                // Values are joined in a fixed order without quoting.
                                strFileLine =  strEmployeeID + "," +
                                    strTitle + "," +
                                    strForenames + "," +
                                    strSurname + "," +
                                    strDOB + "," +
                                    strGender + "," +
                                    strNINumber + "," +
                                    strNationality + "," +
                                    strAddressLine1 + "," +
                                    strAddressLine2 + "," +
                                    strAddressLine3 + "," +
                                    strAddressLine4 + "," +
                                    strAddressLine5 + "," +
                                    strInScopeOfAE + "," +
                                    strPhoneNumber + "," +
                                    strPersonalEmailAddress + "," +
                                    strContractualSchemeJoinDate + "," +
                                    strRequestedSchemeJoinDate + "," +
                                    strOptOutDate + "," +
                                    strMemberCessationDate + "," +
                                    strDeathDate + "," +
                                    strEmploymentTerminationDate + "," +
                                    strPayGroup + "," +
                                    strEmploymentStartDate + "," +
                                    strAEWorkerGroup + "," +
                                    strPayDate + "," +
                                    strTotalAssessmentEarnings + "," +
                                    strTotalPensionableEarnings + "," +
                                    strContributionEmployee + "," +
                                    strContributionEmployer + "," +
                                    strRegularEmployer + "," +
                                    strRegularEmployee + "," +
                                    strSingleEmployer;
                                    
                                    rlsFile.Add(strFileLine);
                            }

                            #endregion
                        }
                        #endregion
                    }
                    else
                    {
                        // A query reporting no rows gives a warning and a false result.
                        blnReturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("No records to export", drw_tblCompany.strCompanyName, "There are no records to export for your selection.", clsEnum.enmMessageType.Warning));
                    }
                }
            }


            catch (Exception ex)
            {
                // Exceptions are passed on to the caller.
                throw (ex);

            }

            return blnReturn;
        }




        /// <summary>
        /// Builds the trailer record "T,&lt;total&gt;" followed by intTrailingCommaCount commas, so
        /// callers can pad it to their column width. The total uses the two-decimal pattern with no
        /// thousands separator, and zero or negative totals become "0.00". For example, 98.7 with 5
        /// commas gives "T,98.70" and five commas. The method always returns true.
        /// </summary>
        private bool GeneratePeoplesPensionTrailer(double vdblContributionsTotal, int intTrailingCommaCount, out string rstrTrailer)
        {

            bool blnreturn = true;
            int intCount = 0;
            string strType = "";
            string strContributionTotal = "";

            strType = "T";

            // Only a positive total is formatted; zero and negative totals both print as "0.00".
            if (vdblContributionsTotal > 0)
            {
                strContributionTotal = vdblContributionsTotal.ToString("################0.00");
            }
            else
            {
                strContributionTotal = "0.00";
            }

            rstrTrailer = strType + "," + strContributionTotal;

            // Appends one comma per pass. A count of zero or less leaves the trailer with just its
            // two values.
            while (intCount < intTrailingCommaCount)
            {
                rstrTrailer = rstrTrailer + ",";

                intCount++;
            }


            return blnreturn;
        }

        private bool GeneratePeoplesPensionHeader(int vlngFKCompany, int vlngFKPensionFund, int vlngFKLUPayFrequency, int vlngPayWM, string strFileType, int intTrailingCommaCount, ref string rstrHeader, ref DateTime rdtmPRPStart, ref DateTime rdtmPRPEnd, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Lowered by any failed lookup or invalid value; the header is assembled only while it
            // is still true.
            bool blnreturn = true;
            string strPayFrequency = "";
            int intWorkingPattern = 0;
            DateTime dtmPRPStart = DateTime.MinValue;
            DateTime dtmPRPEnd = DateTime.MinValue;
            DateTime dtmPayslipDate = DateTime.MinValue;
            // Starting value only; GetEnumFromDescription replaces it with the enum matching the
            // frequency description.
            PayFrequency enmPayFrequency = (PayFrequency)PayFrequency.PayFrequencyWeekly;
            // Tax week or month derived from the payslip date. It, rather than vlngPayWM, is
            // passed to GetPayReferencePeriod.
            int intTaxWM = 0;
            int intCount = 0;

            clsPensionFund objPensionFund = new clsPensionFund();
            clsPay objPay = new clsPay();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompany objCompany = new clsCompany();

            // Created here but not filled in this method.
            dstxPensionExport.vwPensionExportDataTable dtbl_vwPensionExport = new dstxPensionExport.vwPensionExportDataTable();
            dstPensionFund.tblPensionFundDataTable dtbl_tblPensionFund = new dstPensionFund.tblPensionFundDataTable();
            dstCompany.tblCompanyDataTable dtbl_tblCompany = new dstCompany.tblCompanyDataTable();

            dstPensionFund.tblPensionFundRow drw_tblPensionFund;
            dstCompany.tblCompanyRow drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.NewRow();


            string strRecordType = "";
            string strEmployerPayeRef = "";
            string strPensionProviderSchemeRef = "";
            string strPayPeriodStart = "";
            string strPayPeriodEnd = "";

            try
            {

                // The company row supplies the PRP alignment flag, the PRP type and the company
                // key used below.
                if (objCompany.GetCompanyRow(vlngFKCompany, ref dtbl_tblCompany))
                {
                    drw_tblCompany = (dstCompany.tblCompanyRow)dtbl_tblCompany.Rows[0];
                }
                else
                {
                    blnreturn = false;

                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Company", "PK Provded" + vlngFKCompany, "An invalid company has been provided and cannot be located.", clsEnum.enmMessageType.Error));
                }

                #region Payroll Information

                // The fund row supplies the scheme reference. Without it, nothing else in the
                // header is worked out.
                if (objPensionFund.GetPensionFundRow(vlngFKPensionFund, ref dtbl_tblPensionFund))
                {
                    drw_tblPensionFund = (dstPensionFund.tblPensionFundRow)dtbl_tblPensionFund.Rows[0];

                    strRecordType = "H";

                    // A non-empty scheme reference is used as it stands. An empty one ends in the
                    // Scheme Reference Invalid error.
                    if (drw_tblPensionFund.strSchemeRef != "")
                    {
                        strEmployerPayeRef = drw_tblPensionFund.strSchemeRef;
                    }
                    else if (drw_tblPensionFund.strSchemeRef.Length < 5)
                    {
                        blnreturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("Scheme Reference Invalid", drw_tblCompany.strCompanyName, "The provided scheme reference for the pension fund is invalid.", clsEnum.enmMessageType.Error));
                    }
                    else if (drw_tblPensionFund.strSchemeRef == "")
                    {
                        blnreturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("Scheme Reference Missing", drw_tblCompany.strCompanyName, "No scheme reference has been provided for the selected pension fund.", clsEnum.enmMessageType.Error));
                    }

                    // The order is fixed because each step feeds the next: description, working
                    // pattern from the company flag, payslip date for vlngPayWM, frequency enum,
                    // tax week or month, then period bounds.
                    if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency))
                    {
                        objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intWorkingPattern, drw_tblCompany.blnPRPalignedToTaxperiod);

                        objPay.GetPayslipDateFromPayPeriod(strPayFrequency, vlngPayWM, drw_tblCompany.lngPKCompany, ref dtmPayslipDate);
                        objLUPayFrequency.GetEnumFromDescription(ref enmPayFrequency, strPayFrequency, false);
                        objPay.GetTaxWMFromPayslipDate(dtmPayslipDate, enmPayFrequency, ref intTaxWM);

                        objPensionFund.GetPayReferencePeriod(dtmPayslipDate, ref dtmPRPStart, ref dtmPRPEnd, vlngFKLUPayFrequency, intTaxWM, 0, intWorkingPattern, (PayPeriodPRPType)drw_tblCompany.lngenmPayPeriodPRPType, vlngFKCompany);

                        // Both period bounds must be later than the default column value.
                        // Otherwise the period counts as not derived and the header fails.
                        if (dtmPRPStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE && dtmPRPEnd > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                        {
                            strPayPeriodStart = dtmPRPStart.ToString("dd/MM/yyyy");
                            strPayPeriodEnd = dtmPRPEnd.ToString("dd/MM/yyyy");
                        }
                        else
                        {
                            blnreturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("Pay Reference Period", drw_tblCompany.strCompanyName, "Unable to derive Pay Reference Period.", clsEnum.enmMessageType.Error));
                        }
                    }
                    else
                    {
                        blnreturn = false;
                        rlsBLLMessage.Add(new clsBLLMessage("Invalid Pay Frequency", drw_tblCompany.strCompanyName, "An invalid pay frequency has been provided and cannot be located.", clsEnum.enmMessageType.Error));                         
                    }

                    // The file type passed in, such as "FL", "CO" or "MA", becomes the header's
                    // last value and must not be empty.
                    if (strFileType != "")
                    {
                        strPensionProviderSchemeRef = strFileType;
                    }
                    else
                    {
                        blnreturn = false;

                        rlsBLLMessage.Add(new clsBLLMessage("Header File Type", drw_tblCompany.strCompanyName, "An invalid header type has been provided.", clsEnum.enmMessageType.Error));
                    }
                }
                else
                {
                    blnreturn = false;
                    rlsBLLMessage.Add(new clsBLLMessage("Invalid Pension Fund", drw_tblCompany.strCompanyName, "An invalid pension fund has been provided and cannot be located.", clsEnum.enmMessageType.Error));  
                }

                #endregion

                if (blnreturn)
                {
                    // Five values joined with commas. With file type "FL" and 29 trailing commas,
                    // the header has 34 fields, the same as its detail lines.
                    rstrHeader = strRecordType + "," + strEmployerPayeRef + "," + strPayPeriodStart + "," + strPayPeriodEnd + "," + strPensionProviderSchemeRef;

                    while (intCount < intTrailingCommaCount)
                    {
                        rstrHeader = rstrHeader + ",";

                        intCount++;
                    }

                    // The period is copied out only on success, so callers' dates stay unchanged
                    // when the header fails.
                    rdtmPRPStart = dtmPRPStart;
                    rdtmPRPEnd = dtmPRPEnd;
                }




                rstrHeader = CleanStringForPeoplesPension(rstrHeader);
            }
            catch (Exception ex)
            {
                // Exceptions are passed on to the caller.
                throw (ex);
            }

            return blnreturn;
        }

        private string CleanStringForPeoplesPension(string vstr)
        {
            string strString = vstr;

            try
            {
                strString.Replace(".", "");
                strString.Replace("!", "");
                strString.Replace("'", "");
                strString.Replace("[", "");
                strString.Replace("]", "");
                strString.Replace("/", "");
                strString.Replace("£", "");
                strString.Replace("\"", "");
            }
            catch (Exception ex)
            {
                throw (ex);
            }
          
            return strString;
        }
	}
}
