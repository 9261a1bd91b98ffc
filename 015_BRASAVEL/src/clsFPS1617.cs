/*
 * Reads a Full Payment Submission XML file for one tax year and turns it into company and employee
 * CSV export records. ImportFPS calls DeserializeFPS, which strips an outer Body tag and
 * deserializes the rest into an IRenvelope. It then calls ConvertFPSObjectToCSVFile, which builds
 * one company record from the employer references and one employee record per employee entry,
 * collapsing entries that repeat the previous staff number. The staff number is the first
 * employment's PayId, falling back to the NI number. Brought-forward tax and NI lists are built by
 * separate methods that apply the same keying. Warnings gather in a list shared by reference, and
 * every exception is passed on to the caller.
 */
using System;
using System.Collections.Generic;
using System.IO;
using DORVAVO.Datasets.Standard;
using GalneRen.Generic;
using GalneRen.Generic.Constants;
using Enums = GalneRen.Generic.Enums;
using GalneRen.Payroll;
using BRASAVEL.Functions.FPS1617;
using System.Xml.Serialization;
using BELDAVO;
namespace BRASAVEL
{
    public class clsFPS1617
    {
        public const bool mblnCurrentTaxYear = false;
        /// <summary>
        /// Year code for the 2016-17 submission format whose classes live in the FPS1617 namespace.
        /// </summary>
        public const string stTaxYear = "1617";
        private IRenvelope mobjDeserializedFPS = new IRenvelope();
        /// <summary>
        /// Returns false only when the file fails clsIO.IsValidXMlFile; otherwise it returns the
        /// conversion result, and read, parse or write failures surface as exceptions.
        /// </summary>
        public bool ImportFPS(string vstrFilePathToXML, bool vblnUseFilenameAsCompanyName, ref List<clsMessage> rlsMessage)

        {
            bool blnValidLine = true;
            // Replaced through the ref parameter on success; when validation fails the empty
            // envelope is never converted.
            IRenvelope objDeserializedFPS = new IRenvelope();
            try
            {
                if (DeserializeFPS(vstrFilePathToXML, ref objDeserializedFPS))
                {
                    blnValidLine = ConvertFPSObjectToCSVFile(vstrFilePathToXML,objDeserializedFPS, vblnUseFilenameAsCompanyName,ref rlsMessage);
                }
                else
                {
                    blnValidLine = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnValidLine;
        }

        /// <summary>
        /// Builds the company list first and writes its CSV, then builds and writes the employee
        /// CSV; it returns true once both steps have run without an exception.
        /// </summary>
        public bool ConvertFPSObjectToCSVFile(string vstrXmlPath, IRenvelope vobjDeserializedFPS, bool vblnUseFilenameAsCompanyName, ref List<clsMessage> rlsMessage)
        {
            bool blnValidLine = false;
            dstEmployee.tblEmployeeDataTable dtbEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployeeBF.tblEmployeeBFDataTable dtbEmployeeBF = new dstEmployeeBF.tblEmployeeBFDataTable();
            dstEmployeeBFNI.tblEmployeeBFNIDataTable dtbEmployeeBFNI = new dstEmployeeBFNI.tblEmployeeBFNIDataTable();

            clsCompany objCompany = new clsCompany();
            clsEmployee objEmployee = new clsEmployee();
            clsEmployeeBF objEmployeeBF = new clsEmployeeBF();
            clsEmployeeBFNI objEmployeeBFNI = new clsEmployeeBFNI();

            List<clsCompany.clsCompanyExport.clsCompanyExportFields> lstCompany = new List<clsCompany.clsCompanyExport.clsCompanyExportFields>();
            List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields> lstEmployee = new List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields>();
            List<clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields> lstEmployeeBF = new List<clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields>();
            List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields> lstEmployeeBFNI = new List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields>();

            try
            {
                if (ConvertFPSObjectToCompanyList(vobjDeserializedFPS, ref lstCompany, vstrXmlPath, vblnUseFilenameAsCompanyName, ref rlsMessage))
                {
                    // The company CSV is written before employees are converted, so an exception
                    // in the employee step still leaves it on disk.
                    objCompany.CreateCompanyCSV(lstCompany, ref rlsMessage);
                    if(ConvertFPSObjectToEmployeeList(vobjDeserializedFPS, ref lstEmployee, ref rlsMessage))
                    {
                        // The company list started empty and the company conversion appends
                        // exactly one record, so index 0 is that record, and its name ties the
                        // employee CSV to it.
                        objEmployee.CreateEmployeeCSV(lstEmployee, lstCompany[0].strCompanyName, ref rlsMessage);

                        blnValidLine = true;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnValidLine;
        }

        /// <summary>
        /// Returns false without touching the ref envelope when the file is not valid XML; a
        /// well-formed file that does not match the envelope classes fails inside the deserializer
        /// instead.
        /// </summary>
        public bool DeserializeFPS(string vstrFilePathToXML, ref IRenvelope robjDeserializedFPS)
        {
            bool blnValidLine = true;
            clsString objString = new clsString();
            try
            {
                if (!clsIO.IsValidXMlFile(vstrFilePathToXML))
                {
                    blnValidLine = false;
                }
                else
                {
                    //Load XML File into String
                    string strXmlFile = File.ReadAllText(vstrFilePathToXML);
                    // The outer Body wrapper is removed before deserializing so that the
                    // IRenvelope element can be read as the document root.
                    string cleaned = objString.RemoveOuterTagFromXml(strXmlFile, "Body");
                    robjDeserializedFPS = clsStringStatic.XmlDeserializeFromString<IRenvelope>(cleaned);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnValidLine;
        }
        /// <summary>
        /// Produces one brought-forward tax record per employee entry, using only the first
        /// employment's payment and year-to-date figures.
        /// </summary>
        public bool ConvertFPSObjectToEmployeeBFList(BRASAVEL.Functions.FPS1617.IRenvelope robjDeserializedFPS, ref List<clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields> rlstEmployeeBF)
        {


            bool blnValidLine = true;
            string strLastEmployeeBF = "";
            try
            {
                foreach (BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployee objEmployee in robjDeserializedFPS.FullPaymentSubmission.Items)
                {
                    clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields objEmployeeBF = new clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields();
                    objEmployeeBF.strStaffNo = ReturnStaffNumberFromEmployementFPS(objEmployee);
                    // The tax week or month is parsed only when present; Int32.Parse throws on
                    // text that is not an integer.
                    if(objEmployee.Employment[0].Payment.Item != null)
                    {
                        objEmployeeBF.lngTaxWM = Int32.Parse(objEmployee.Employment[0].Payment.Item);
                    }                    
                    // Each year-to-date decimal goes through text and float.Parse, so values keep
                    // only float precision, about seven significant digits.
                    objEmployeeBF.dblTax = float.Parse(objEmployee.Employment[0].FiguresToDate.TotalTax.ToString());
                    objEmployeeBF.dblSMP = float.Parse(objEmployee.Employment[0].Payment.SMPYTD.ToString());
                    objEmployeeBF.dblOSPP = float.Parse(objEmployee.Employment[0].Payment.SPPYTD.ToString());
                    objEmployeeBF.dblSAP = float.Parse(objEmployee.Employment[0].Payment.SAPYTD.ToString());
                    objEmployeeBF.dblSharedPL = float.Parse(objEmployee.Employment[0].Payment.SPPYTD.ToString());
                    objEmployeeBF.dblSloan = float.Parse(objEmployee.Employment[0].FiguresToDate.StudentLoansTD.ToString());
                    // Only an entry repeating the staff number directly before it is dropped:
                    // staff numbers A, A, B, A give A, B, A. Because the tracker starts empty, a
                    // first employee with no PayId and no NI number, whose key is "", is dropped
                    // too.
                    if(strLastEmployeeBF != objEmployeeBF.strStaffNo)
                    {
                        rlstEmployeeBF.Add(objEmployeeBF);
                    }
                    strLastEmployeeBF = objEmployeeBF.strStaffNo;
                }
                    
            }
            
            catch (Exception ex)
            {
                throw ex;
            }

            return blnValidLine;
        }

        /// <summary>
        /// Emits one brought-forward NI row per NI letter record across all employments of each
        /// employee, numbering the rows in file order.
        /// </summary>
        public bool ConvertFPSObjectToEmployeeBFNIList(BRASAVEL.Functions.FPS1617.IRenvelope robjDeserializedFPS, ref List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields> rlstEmployeeBFNI)


        {
            bool blnValidLine = true;
            // Numbers the NI letter rows of one employee; see the order assignment below.
            int intNICodeOrder = 0;
            string strLastEmployee = "";
            try
            {
                foreach (BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployee objEmployee in robjDeserializedFPS.FullPaymentSubmission.Items)
                {
                    // The count restarts for each employee but not for each employment: two
                    // employments with two letters each give orders 1, 2, 3 and 4.
                    intNICodeOrder = 0;
                    foreach (BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployeeEmployment objNIValues in objEmployee.Employment)
                    {

                        // The foreach needs NIlettersAndValues to be non-null for every employment
                        // it visits.
                        foreach (BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployeeEmploymentNIlettersAndValues objEmployeeNIRecord in objNIValues.NIlettersAndValues)
                        {
                            clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields objEmployeeBFNI = new clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields();
                            objEmployeeBFNI.strStaffNo = ReturnStaffNumberFromEmployementFPS(objEmployee);
                            objEmployeeBFNI.strNICode = objEmployeeNIRecord.NIletter.ToString();
                            objEmployeeBFNI.decNIEr = objEmployeeNIRecord.TotalEmpNICYTD;
                            objEmployeeBFNI.decNIEe = objEmployeeNIRecord.EmpeeContribnsYTD;
                            // The total is employer plus employee year-to-date contributions, for
                            // example 120.50 + 95.30 = 215.80.
                            objEmployeeBFNI.decNITotal = objEmployeeBFNI.decNIEr + objEmployeeBFNI.decNIEe;
                            objEmployeeBFNI.decUpToLELEarnings = objEmployeeNIRecord.AtLELYTD;
                            objEmployeeBFNI.decLELtoPriTEarnings = objEmployeeNIRecord.LELtoPTYTD;
                            objEmployeeBFNI.decSecTToUELEarnings = objEmployeeNIRecord.PTtoUELYTD;
                            objEmployeeBFNI.decLELtoPriTEarnings = objEmployeeNIRecord.LELtoPTYTD;
                            // The NI letter rows of one employee get order 1, 2, 3 and so on.
                            intNICodeOrder = intNICodeOrder + 1;
                            objEmployeeBFNI.intNICodeOrder = intNICodeOrder;
                            // Every NI letter record of every employment is kept; only an
                            // employee record directly repeating the previous staff number is
                            // skipped.
                            if (strLastEmployee != objEmployeeBFNI.strStaffNo)
                            {
                                rlstEmployeeBFNI.Add(objEmployeeBFNI);
                            }
                        }
                    }
                    // Updated only after all of this employee's employments, so the staff number
                    // check compares against the previous employee entry rather than against
                    // earlier rows of the same one.
                    strLastEmployee = ReturnStaffNumberFromEmployementFPS(objEmployee);
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return blnValidLine;
        }

        /// <summary>
        /// Appends exactly one company record, whose name, tax district and PAYE and accounts
        /// office references come from the envelope's employer references.
        /// </summary>
        public bool ConvertFPSObjectToCompanyList(IRenvelope objDeserializedFPS, ref List<clsCompany.clsCompanyExport.clsCompanyExportFields> rlstCompany, string vstrXmlPath, bool vblnUseFilenameAsCompanyName, ref List<clsMessage> rlsMessage)
        {
            bool blnValidLine = true;
            clsCompany.clsCompanyExport.clsCompanyExportFields objCompany = new clsCompany.clsCompanyExport.clsCompanyExportFields();
            clsString objString = new clsString();

            try
            {
                if (vblnUseFilenameAsCompanyName)
                {
                    objCompany.strCompanyName = Path.GetFileNameWithoutExtension(vstrXmlPath);
                    // The name is the file name without its extension, cut to at most 50
                    // characters by TruncateString.
                    objCompany.strCompanyName = objString.TruncateString(Path.GetFileNameWithoutExtension(vstrXmlPath), 50);
                }
                // Reached when the file-name option is off or the file name yields an empty
                // string; the check needs strCompanyName to be non-null. With office number 123
                // and PAYE reference AB456 the placeholder reads "[Insert Company Name Here]
                // 123-AB456".
                if (objCompany.strCompanyName.Length == 0)
                {
                    objCompany.strCompanyName = @"[Insert Company Name Here] " + objDeserializedFPS.FullPaymentSubmission.EmpRefs.OfficeNo + @"-" + objDeserializedFPS.FullPaymentSubmission.EmpRefs.PayeRef;
                }

                objCompany.strAccountOfficeRef = objDeserializedFPS.FullPaymentSubmission.EmpRefs.AORef;
                objCompany.strTaxRef = objDeserializedFPS.FullPaymentSubmission.EmpRefs.PayeRef;
                objCompany.strTaxDistrict = objDeserializedFPS.FullPaymentSubmission.EmpRefs.OfficeNo;

                rlstCompany.Add(objCompany);
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return blnValidLine;
        }


        /// <summary>
        /// Keys every employee-derived row: the first employment's PayId, else the NI number, else
        /// an empty string. ConvertEmploymentToEmployee applies the same order, so brought-forward
        /// rows match employee rows. The first employment must exist.
        /// </summary>
        public string ReturnStaffNumberFromEmployementFPS(BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployee objFullPaymentSubmissionEmployee)
        {
            string strRetVal = "";

            try
            {
                if (objFullPaymentSubmissionEmployee.Employment[0].PayId != null)
                {
                    strRetVal = objFullPaymentSubmissionEmployee.Employment[0].PayId;
                }
                else if (objFullPaymentSubmissionEmployee.EmployeeDetails.NINO != null)
                {
                    strRetVal = objFullPaymentSubmissionEmployee.EmployeeDetails.NINO;
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return strRetVal;
        }

        /// <summary>
        /// Builds one employee record per FPS entry, then keeps it unless its staff number equals
        /// the entry just before it.
        /// </summary>
        public bool ConvertFPSObjectToEmployeeList(IRenvelope robjDeserializedFPS, ref List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields> rlstEmployee, ref List<clsMessage> rlsMessage)
        {
            bool blnValidLine = true;
            string strEmployeeLast = "";
            try
            {
                foreach (BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployee objEmployee in robjDeserializedFPS.FullPaymentSubmission.Items)
                {
                    clsEmployee.clsEmployeeExport.clsEmployeeExportFields objEmployeeInstance = new clsEmployee.clsEmployeeExport.clsEmployeeExportFields();
                    // Personal details are filled first because the employment step builds its
                    // warning text from the forenames and surname set here.
                    ConvertEmployeeDetailsToEmployee(ref objEmployeeInstance, objEmployee);
                    ConvertEmploymentToEmployee(ref objEmployeeInstance, objEmployee, ref rlsMessage);
                    // Warnings for a dropped duplicate have already been added to the message list
                    // by the employment step, so they remain even though the record is not kept.
                    if (objEmployeeInstance.strStaffNo != strEmployeeLast)
                    {
                        rlstEmployee.Add(objEmployeeInstance);
                    }
                    strEmployeeLast = objEmployeeInstance.strStaffNo;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnValidLine;
        }

        /// <summary>
        /// Copies name, NI number, address, birth date, gender and passport number; each null
        /// source value leaves the export field at its existing value.
        /// </summary>
        public bool ConvertEmployeeDetailsToEmployee(ref clsEmployee.clsEmployeeExport.clsEmployeeExportFields robjEmployee, BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployee vobjFullPaymentSubmissionEmployee)
        {
            bool blnValidLine = true;

            try
            {
                if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Ttl != null)
                {
                    robjEmployee.strTitle = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Ttl;
                }

                if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Sur != null)
                {
                    robjEmployee.strSurname = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Sur;
                }
                if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Fore != null)
                {
                    // The first forename is taken as is and later ones are appended after a space,
                    // so {"Anna", "Marie"} gives "Anna Marie"; the Length check needs strForenames
                    // to start non-null.
                    foreach (string strForenames1 in vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Fore) // Can be more than one forename per employee.
                    {
                        if (robjEmployee.strForenames.Length == 0)
                        {
                            robjEmployee.strForenames = strForenames1;
                        }
                        else
                        {
                            robjEmployee.strForenames = robjEmployee.strForenames + @" " + strForenames1;
                        }
                    }
                }

                if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.NINO != null)
                {
                    robjEmployee.strNINumber = vobjFullPaymentSubmissionEmployee.EmployeeDetails.NINO;
                }
                // Date of birth, gender, default title and passport number are filled whether or
                // not an address is present.
                if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address != null)
                {
                    // GetUpperBound(0) is the last index, so the tests below run on the line count
                    // minus one. Two lines (bound 1) fill Address1 and Address2, four lines fill
                    // all four fields, and a fifth line onward is ignored. A single line (bound 0)
                    // fills no address field.
                    string[] strAddress = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Line;

                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Line.GetUpperBound(0) > 0)
                    {
                        robjEmployee.strAddress1 = strAddress[0];
                    }

                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Line.GetUpperBound(0) > 0)
                    {
                        robjEmployee.strAddress2 = strAddress[1];
                    }

                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Line.GetUpperBound(0) > 1)
                    {
                        robjEmployee.strAddress3 = strAddress[2];
                    }

                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Line.GetUpperBound(0) > 2)
                    {
                        robjEmployee.strAddress4 = strAddress[3];
                    }

                    // The address's Item value, when present, becomes the postcode.
                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Item != null)
                    {
                        robjEmployee.strPostcode = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Item;
                    }
                }

                    // In the custom format the "/" is replaced by the current culture's date
                    // separator.
                    robjEmployee.strDOB = vobjFullPaymentSubmissionEmployee.EmployeeDetails.BirthDate.ToString("dd/MM/yyyy");
                    // Only M or F set the gender; each fills an empty title with "Mr" or "Mrs",
                    // and an explicit title is kept. Any other value leaves both gender and title
                    // unchanged.
                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Gender == FullPaymentSubmissionEmployeeEmployeeDetailsGender.M)
                    {
                        robjEmployee.strGender = FullPaymentSubmissionEmployeeEmployeeDetailsGender.M.ToString();
                        if (robjEmployee.strTitle.Length == 0)
                        {
                            robjEmployee.strTitle = "Mr";
                        }
                    }
                    else if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Gender == FullPaymentSubmissionEmployeeEmployeeDetailsGender.F)
                    {
                        robjEmployee.strGender = FullPaymentSubmissionEmployeeEmployeeDetailsGender.F.ToString();
                        if (robjEmployee.strTitle.Length == 0)
                        {
                            robjEmployee.strTitle = "Mrs";
                        }
                    }
                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.PassportNumber != null)
                    {
                        robjEmployee.strPassportNo = vobjFullPaymentSubmissionEmployee.EmployeeDetails.PassportNumber;
                    }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnValidLine;
        }

        /// <summary>
        /// Fills staff and IRPR numbers, pay frequency, hours, tax code and basis, NI letter, start
        /// and leave dates, director status and annual salary, all from the first employment, and
        /// adds staff-number warnings to the message list.
        /// </summary>
        public bool ConvertEmploymentToEmployee(ref clsEmployee.clsEmployeeExport.clsEmployeeExportFields robjEmployee, BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployee vobjFullPaymentSubmissionEmployee, ref List<clsMessage> rlsMessage)
        {
            bool blnValidLine = true;
            clsString objString = new clsString();
            clsEmployee objEmployee = new clsEmployee();
            clsPay objPay = new clsPay();
            string strMessage = "";
            string strTaxCode = "";
            int intTaxWeek = 0;
            // Both dates start at the tax year start and are overwritten only when a director
            // appointment week is found below.
            DateTime dtmDirectorStart = clsConstTaxYear.clsDates.dtmTaxYearStart;
            DateTime dtmDirectorEnd = clsConstTaxYear.clsDates.dtmTaxYearStart;

            try
            {
                // A PayId becomes both the IRPR number and the staff number; without one, the NI
                // number is used with a warning, and with neither the staff number keeps its
                // default and only a warning is added.
                if (vobjFullPaymentSubmissionEmployee.Employment[0].PayId != null)
                {
                    robjEmployee.strIRPRNumber = vobjFullPaymentSubmissionEmployee.Employment[0].PayId;
                    robjEmployee.strStaffNo = vobjFullPaymentSubmissionEmployee.Employment[0].PayId;
                }
                else
                {
                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.NINO != null)
                    {
                        robjEmployee.strStaffNo = vobjFullPaymentSubmissionEmployee.EmployeeDetails.NINO;
                        rlsMessage.Add(new clsMessage("Validation Warning", "Staff Number", robjEmployee.strForenames + " " + robjEmployee.strSurname + " has no Staff Number so the NI Number has been used. Please check for any multiple employments.", Enums.MessageType.Validation));
                    }
                    else
                    {
                        rlsMessage.Add(new clsMessage("Validation Warning", "Staff Number", robjEmployee.strForenames + " " + robjEmployee.strSurname + " has no Staff Number ,IRPR Number or NI Number.", Enums.MessageType.Validation));
                    }
                }
                // Runs before the salary step at the end, which reads
                // robjEmployee.strPayFrequency.
                objEmployee.ConvertPayFreqToEmployee(ref robjEmployee, vobjFullPaymentSubmissionEmployee.Employment[0].Payment.PayFreq.ToString());
                robjEmployee.strNormalHoursWorked = vobjFullPaymentSubmissionEmployee.Employment[0].Payment.HoursWorked.ToString();
                if (vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxCode.Value != null)
                {
                    robjEmployee.strCurTaxCode = vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxCode.Value.ToString();
                    strTaxCode = robjEmployee.strCurTaxCode;
                    // The tax code is replaced by PAYEX's uplifted form only when the uplift
                    // reports success; otherwise the code from the file is kept.
                    UpliftTaxCodes(ref strTaxCode, ref strMessage);
                    robjEmployee.strCurTaxCode = strTaxCode;
                    // The basis becomes "NO" only when the non-cumulative flag is both specified
                    // and yes; in every other case strCumulativeTaxBasis keeps its default.
                    if (vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxCode.BasisNonCumulativeSpecified)
                    {
                        if (vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxCode.BasisNonCumulative == FullPaymentSubmission_YesType.yes)
                        {
                            robjEmployee.strCumulativeTaxBasis = BRASAVEL.Functions.FPS1718.FullPaymentSubmission_YesNoType.no.ToString().ToUpper();
                        }
                    }
                }
                if (vobjFullPaymentSubmissionEmployee.Employment[0].NIlettersAndValues != null)
                {
                    // Only the first NI letter of the first employment is stored on the employee
                    // record.
                    robjEmployee.strNICode = vobjFullPaymentSubmissionEmployee.Employment[0].NIlettersAndValues[0].NIletter.ToString();
                }

                if (vobjFullPaymentSubmissionEmployee.Employment[0].Starter != null)
                {
                    robjEmployee.strJoinDate = vobjFullPaymentSubmissionEmployee.Employment[0].Starter.StartDate.ToString("dd/MM/yyyy");
                    // The starter's student loan value is stored as its enum name in upper case.
                    robjEmployee.strPrevEmpSloan = vobjFullPaymentSubmissionEmployee.Employment[0].Starter.StudentLoan.ToString().ToUpper();
                }

                // Any leaving date later than the default column value marks the employee as a
                // leaver, with status "L".
                if (vobjFullPaymentSubmissionEmployee.Employment[0].LeavingDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    robjEmployee.strLeaveDate = vobjFullPaymentSubmissionEmployee.Employment[0].LeavingDate.ToString("dd/MM/yyyy");
                    robjEmployee.strPayrollStatus = "L"; //Assume leaver rather than Pension as Pay as you earn is the emphasis

                }

                // Director flags map as follows: not specified gives NO/NO, AL gives YES/NO and AN
                // gives YES/YES. For any other specified value the flags are left unchanged.
                if (vobjFullPaymentSubmissionEmployee.Employment[0].DirectorsNICSpecified == false)
                {
                    robjEmployee.strDirector = "NO";
                    robjEmployee.strDirectorApplyNI = "NO";
                }
                else if (vobjFullPaymentSubmissionEmployee.Employment[0].DirectorsNIC == BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployeeEmploymentDirectorsNIC.AL)
                {
                    robjEmployee.strDirector = "YES";
                    robjEmployee.strDirectorApplyNI = "NO";
                }
                else if (vobjFullPaymentSubmissionEmployee.Employment[0].DirectorsNIC == BRASAVEL.Functions.FPS1617.FullPaymentSubmissionEmployeeEmploymentDirectorsNIC.AN)
                {
                    robjEmployee.strDirector = "YES";
                    robjEmployee.strDirectorApplyNI = "YES";
                }
                // A missing or non-numeric appointment week makes TryParse fail and leaves the
                // director date unset. A week above zero, such as 5, sets the date to the start of
                // weekly tax period 5.
                if (Int32.TryParse(vobjFullPaymentSubmissionEmployee.Employment[0].TaxWkOfApptOfDirector, out intTaxWeek))
                {
                    if (intTaxWeek > 0)
                    {
                        objPay.GetStartAndEndOfTaxPeriod(intTaxWeek, @"Weekly", ref dtmDirectorStart, ref dtmDirectorEnd);
                        robjEmployee.dtmDirectorDate = dtmDirectorStart;
                    }
                }
                // Salary is derived only when both the periods covered and the taxable pay are
                // numeric; GetSalaryFromPayFrequencyForExport turns them into a salary for the
                // employee's pay frequency, and the result is cast to float.
                if ((objString.IsNumeric(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.PeriodsCovered))
                   && (objString.IsNumeric(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxablePay.ToString()))
                )
                {
                    float fltPeriods = float.Parse(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.PeriodsCovered);
                    float fltTaxablePay = float.Parse(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxablePay.ToString());
                    robjEmployee.dblSalary = (float)objEmployee.GetSalaryFromPayFrequencyForExport(fltTaxablePay, fltPeriods, robjEmployee.strPayFrequency);
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            return blnValidLine;
        }

        /// <summary>
        /// Loads the basis-group and leading-zero uplift lists from PAYEX, then asks PAYEX to
        /// uplift the code. The ref code changes only when that call returns true, and this method
        /// itself returns true unless an exception is thrown.
        /// </summary>
        public bool UpliftTaxCodes(ref string rstrCurTaxCode, ref string rstrMessage)
        {
            bool blnSuccess = true;
            PAYEX objPAYX = new PAYEX();
            string strTaxCodeUplifted = "";
            List<string> lstBasisGroup = new List<string>();
            List<string> lstLeadZeroUplift = new List<string>();
            int intUplift = 0;
            try
            {
                objPAYX.BuildTaxCodeGroupList(ref lstBasisGroup);
                objPAYX.BuildTaxCodeUpliftList(ref lstLeadZeroUplift);
                if (objPAYX.UpliftTaxCodes(rstrCurTaxCode, ref strTaxCodeUplifted, ref intUplift, lstBasisGroup, lstLeadZeroUplift, ref rstrMessage))
                {
                    rstrCurTaxCode = strTaxCodeUplifted;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccess;
        }

    }
}
