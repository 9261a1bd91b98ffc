//Description: Child functions of the employer class

using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Xml.Schema;
using System.Xml.Serialization;
using System.ComponentModel;
using System.Diagnostics;

using BRASAVEL.Functions.FPS1718;
using GalneRen.Generic;
using GalneRen.Generic.Enums;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll;

namespace BRASAVEL
{
    /// <summary>
    /// Reads one 2017-18 Full Payment Submission XML file and turns it into four import CSV files:
    /// company, employee, brought-forward pay and brought-forward NI. ImportFPS is the entry point.
    /// It deserializes the file and then hands the object to ConvertFPSObjectToCSVFile, which
    /// builds each list in turn and writes its CSV.
    /// </summary>
    public class clsFPS1718
    {
        #region Constants

        //The current year is taken into account when assigning the class a tax year.
        public const bool mblnCurrentTaxYear = true;

        //The class instance will be applicable to the tax year stated
        public const string strTaxYear = "1718";

        #endregion

        #region Objects

        IRenvelope mobjDeserializedFPS = new IRenvelope();

        #endregion

        #region Procedures

        /// <summary>
        /// Import and srialize an XML file to object format and convert it to a csv file.
        /// </summary>
        /// <param name="vstrFilePathToXML"></param>
        /// <param name="vblnUseFilenameAsCompanyName"></param>
        /// <param name="rlsMessage"></param>
        /// <returns></returns>
        public bool ImportFPS(string vstrFilePathToXML, bool vblnUseFilenameAsCompanyName, ref List<clsMessage> rlsMessage)
        {
            // The result starts as true and is overwritten on both branches. A false result
            // therefore means either that the file failed the XML check or that a conversion stage
            // returned false.
            bool blnResult = true;
            IRenvelope objDeserializedFPS = new IRenvelope();
            try
            {
                // The envelope is passed by ref so that DeserializeFPS can replace it. When
                // DeserializeFPS returns false, the envelope stays the fresh empty instance and
                // conversion is not attempted.
                if (DeserializeFPS(vstrFilePathToXML, ref objDeserializedFPS))
                {
                    blnResult = ConvertFPSObjectToCSVFile(vstrFilePathToXML, objDeserializedFPS, vblnUseFilenameAsCompanyName, ref rlsMessage);
                }
                else
                {
                    blnResult = false; 
                }
            }
            catch (Exception ex)
            {
                // Exceptions from deserialization or conversion are not turned into a false
                // result. They propagate to the caller.
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Convert intermediate communication object (IRenvelope) to array for Importation. 
        /// </summary>
        /// <param name="vstrXmlPath"></param>
        /// <param name="vobjDeserializedFPS"></param>
        /// <returns></returns>
        public bool ConvertFPSObjectToCSVFile(string vstrXmlPath, IRenvelope vobjDeserializedFPS, bool vblnUseFilenameAsCompanyName, ref List<clsMessage> rlsMessage)
        {
            // This becomes true only when all four stages (company, employee, BF, BFNI) have
            // returned true.
            bool blnResult = false;
            List<clsCompany.clsCompanyExport.clsCompanyExportFields> lstCompany = new List<clsCompany.clsCompanyExport.clsCompanyExportFields>();
            List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields> lstEmployee = new List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields>();
            DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable dtbEmployee = new DORVAVO.Datasets.Standard.dstEmployee.tblEmployeeDataTable();
            List<clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields> lstEmployeeBF = new List<clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields>();
            List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields> lstEmployeeBFNI = new List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields>();
            DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFDataTable dtbEmployeeBF = new DORVAVO.Datasets.Standard.dstEmployeeBF.tblEmployeeBFDataTable();
            DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable dtbEmployeeBFNI = new DORVAVO.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable();
            clsCompany clsCompany = new clsCompany();
            clsEmployee clsEmployee = new clsEmployee();
            clsEmployeeBF clsEmployeeBF = new clsEmployeeBF();
            clsEmployeeBFNI clsEmployeeBFNI = new clsEmployeeBFNI();

            // The stages are nested, so each one runs only when the previous list conversion
            // succeeded. A CSV is written as soon as its own list is ready. If a later stage stops
            // the chain, the earlier CSV files have already been created.
            try
            {
                //Import company
                if(ConvertFPSObjectToCompanyList(vobjDeserializedFPS, ref lstCompany, vstrXmlPath, vblnUseFilenameAsCompanyName, ref rlsMessage))
                {
                    clsCompany.CreateCompanyCSV(lstCompany, ref rlsMessage);

                    //Import employee
                    if(ConvertFPSObjectToEmployeeList(vobjDeserializedFPS, ref lstEmployee, ref rlsMessage))
                    {
                        // Indexing lstCompany[0] is safe here because
                        // ConvertFPSObjectToCompanyList adds one entry to this initially empty
                        // list before it can return true. The employee, BF and BFNI CSV writers
                        // all receive that same company name.
                        clsEmployee.CreateEmployeeCSV(lstEmployee, lstCompany[0].strCompanyName, ref rlsMessage);

                        //Import employeeBF
                        Boolean blnErrorNetPayBFLookup = false;
                        if(ConvertFPSObjectToEmployeeBFList(vobjDeserializedFPS, ref lstEmployeeBF))
                        {
                            // ConvertFPSObjectToEmployeeBFList takes no message list. Only the CSV
                            // writer can add messages for this stage.
                            clsEmployeeBF.CreateEmployeeBFCSV(lstEmployeeBF, lstCompany[0].strCompanyName, ref rlsMessage);

                            //Import employeeBFNI
                            if (ConvertFPSObjectToEmployeeBFNIList(vobjDeserializedFPS, ref lstEmployeeBFNI))
                            {
                                clsEmployeeBFNI.CreateEmployeeBFNICSV(lstEmployeeBFNI, lstCompany[0].strCompanyName, ref rlsMessage);

                                blnResult = true;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Deserialize the FPS XML into an IRenvelope object.
        /// </summary>
        /// <param name="vstrFilePathToXML"></param>
        public bool DeserializeFPS(string vstrFilePathToXML, ref IRenvelope robjDeserializedFPS)
        {
            // The method returns false only when the file fails clsIO.IsValidXMlFile. In that case
            // the ref envelope is left as the caller supplied it.
            bool blnResult = true;
            // The clsString instance is needed for RemoveOuterTagFromXml, an instance method used
            // before deserializing.
            clsString cls = new clsString();
            try
            {
                // The validity check runs before File.ReadAllText, so an invalid file is never
                // read or parsed here.
                if(!clsIO.IsValidXMlFile(vstrFilePathToXML))
                {
                    blnResult = false;
                }
                else
                {
                    //Read file into string
                    string strXmlString = File.ReadAllText(vstrFilePathToXML);

                    //Idenitfy and remove body tags
                    string strXML = cls.RemoveOuterTagFromXml(strXmlString, "Body");

                    //Deserialize
                    robjDeserializedFPS = GalneRen.Generic.clsStringStatic.XmlDeserializeFromString<IRenvelope>(strXML);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transpose FPS file type from IRenvelope to list(Of clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields)
        /// </summary>
        /// <param name="robjDeserializedFPS"></param>
        /// <param name="rlstEmployeeBF"></param>
        /// <returns></returns>
        public bool ConvertFPSObjectToEmployeeBFList(IRenvelope robjDeserializedFPS, ref List<clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields> rlstEmployeeBF)
        {
            // The method returns true unless an exception is rethrown. Parse failures or missing
            // elements surface as exceptions rather than as false.
            bool blnResult = true;
            // The tracker starts as an empty string. An employee whose staff number resolves to ""
            // (no PayId and no NINO) is therefore never added, even as the first item.
            string strLastStaffNoInserted = "";

            try
            {
                // The foreach casts each entry of FullPaymentSubmission.Items to
                // FullPaymentSubmissionEmployee. Only the first employment of each employee is
                // read for the brought-forward figures.
                foreach (BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployee objFullPaymentSubmissionEmployee in robjDeserializedFPS.FullPaymentSubmission.Items)
                {
                    clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields objEmployeeBFExportFields = new clsEmployeeBF.clsEmployeeBFExport.clsEmployeeBFExportFields();

                    //Add to list
                    objEmployeeBFExportFields.strStaffNo = ReturnStaffNumberFromEmployementFPS(objFullPaymentSubmissionEmployee);

                    //Tax Week/Month to Date
                    if(objFullPaymentSubmissionEmployee.Employment[0].Payment.Item != null)
                    {
                        // Payment.Item holds the tax week or month number as text. Int32.Parse
                        // throws on a non-numeric value, and the catch rethrows that exception.
                        // When Item is null, lngTaxWM keeps the value it had on the new fields
                        // object.
                        objEmployeeBFExportFields.lngTaxWM = Int32.Parse(objFullPaymentSubmissionEmployee.Employment[0].Payment.Item);
                    }

                    //Tax to Date
                    objEmployeeBFExportFields.dblTax = float.Parse(objFullPaymentSubmissionEmployee.Employment[0].FiguresToDate.TotalTax.ToString());

                    //SMP to Date
                    objEmployeeBFExportFields.dblSMP = float.Parse(objFullPaymentSubmissionEmployee.Employment[0].Payment.SMPYTD.ToString());
                    
                    //Other SPP to Date
                    objEmployeeBFExportFields.dblOSPP = float.Parse(objFullPaymentSubmissionEmployee.Employment[0].Payment.SPPYTD.ToString());
                    
                    //SAP to Date
                    objEmployeeBFExportFields.dblSAP = float.Parse(objFullPaymentSubmissionEmployee.Employment[0].Payment.SAPYTD.ToString());
                    
                    //Shared Parental Leave to Date
                    objEmployeeBFExportFields.dblSharedPL = float.Parse(objFullPaymentSubmissionEmployee.Employment[0].Payment.SPPYTD.ToString());

                    //Student Loans to Date
                    objEmployeeBFExportFields.dblSloan = float.Parse(objFullPaymentSubmissionEmployee.Employment[0].FiguresToDate.StudentLoansTD.ToString());

                    // Only adjacent duplicates are dropped. For staff numbers A, A, B, A in order,
                    // three rows are added: A, B, A.
                    if(strLastStaffNoInserted != objEmployeeBFExportFields.strStaffNo)
                    {
                        rlstEmployeeBF.Add(objEmployeeBFExportFields);
                    }

                    // The tracker is updated even when the row was skipped, so a longer run of the
                    // same staff number still adds only its first row.
                    strLastStaffNoInserted = objEmployeeBFExportFields.strStaffNo;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Return the PayID, if none is present, return the NINO.
        /// </summary>
        /// <param name="objFullPaymentSubmissionEmployee"></param>
        /// <returns></returns>
        public string ReturnStaffNumberFromEmployementFPS(BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployee objFullPaymentSubmissionEmployee)
        {
            // The result stays "" when the first employment has no PayId and the employee has no
            // NINO. Callers compare staff numbers as strings, so this empty value takes part in
            // their duplicate checks.
            string strResult = "";
            try
            {
                // The PayId of the first employment wins over the NINO. Any later employments of
                // the same employee are not consulted.
                if (objFullPaymentSubmissionEmployee.Employment[0].PayId != null)
                {
                    strResult = objFullPaymentSubmissionEmployee.Employment[0].PayId;
                }
                else if (objFullPaymentSubmissionEmployee.EmployeeDetails.NINO != null)
                {
                    strResult = objFullPaymentSubmissionEmployee.EmployeeDetails.NINO;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strResult;
        }

        /// <summary>
        /// Transpose FPS file type from IRenvelope to list(Of clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields)
        /// </summary>
        /// <param name="robjDeserializedFPS"></param>
        /// <param name="rlstEmployeeBFNI"></param>
        /// <returns></returns>
        public bool ConvertFPSObjectToEmployeeBFNIList(IRenvelope robjDeserializedFPS, ref List<clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields> rlstEmployeeBFNI)
        {
            // The method returns true unless an exception is rethrown.
            bool blnResult = true;
            // This counter numbers the NI letter rows of one employee, starting at 1. It counts
            // across all of that employee's employments.
            int intNICCounter = 0;
            string strLastStaffNoInserted = "";

            //Add Staff NI brought forward values to importation list for each N.I. Code
            try
            {
                foreach (BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployee objFullPaymentSubmissionEmployee in robjDeserializedFPS.FullPaymentSubmission.Items)
                {
                    // The comparison is made once per employee, before any rows are built. Its
                    // result covers every row of that employee. An employee whose staff number is
                    // "" compares equal to the initial tracker and adds no rows.
                    bool blnAddEmployee = strLastStaffNoInserted != ReturnStaffNumberFromEmployementFPS(objFullPaymentSubmissionEmployee);
                    // The counter is reset for each employee so that every employee's NI code
                    // order starts again at 1.
                    intNICCounter = 0;
                    foreach (BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployeeEmployment objEmployment in objFullPaymentSubmissionEmployee.Employment)
                    {
                        // An employment with no NIlettersAndValues array contributes no rows and
                        // does not advance the counter.
                        if (objEmployment.NIlettersAndValues != null)
                        {
                            foreach (BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployeeEmploymentNIlettersAndValues objNIlettersAndValues in objEmployment.NIlettersAndValues)
                            {
                                clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields objBFNIClass = new clsEmployeeBFNI.clsEmployeeBFNIExport.clsEmployeeBFNIExportFields();
                                // The staff number is recomputed for each row, but it always comes
                                // from the employee's first employment, so every row of one
                                // employee carries the same value.
                                objBFNIClass.strStaffNo = ReturnStaffNumberFromEmployementFPS(objFullPaymentSubmissionEmployee);

                                //N.I. Code
                                objBFNIClass.strNICode = objNIlettersAndValues.NIletter.ToString();

                                //Employer N.I.C.
                                objBFNIClass.decNIEr = objNIlettersAndValues.TotalEmpNICYTD;

                                //Employee N.I.C.
                                objBFNIClass.decNIEe = objNIlettersAndValues.EmpeeContribnsYTD;

                                //Total N.I.
                                objBFNIClass.decNITotal = objBFNIClass.decNIEr + objBFNIClass.decNIEe;

                                //Earnings to LEL
                                objBFNIClass.decUpToLELEarnings = objNIlettersAndValues.AtLELYTD;

                                //LEL to PT
                                objBFNIClass.decLELtoPriTEarnings = objNIlettersAndValues.LELtoPTYTD;

                                //PT to UEL
                                objBFNIClass.decSecTToUELEarnings = objNIlettersAndValues.PTtoUELYTD;

                                //LEL to PT
                                objBFNIClass.decLELtoPriTEarnings = objNIlettersAndValues.LELtoPTYTD;

                                //Set N.I. Order Number
                                intNICCounter = intNICCounter + 1;
                                // The order is the running count within the employee. Letters A
                                // and then M on one employment get orders 1 and 2. A further
                                // letter on a second employment would get 3.
                                objBFNIClass.intNICodeOrder = intNICCounter;

                                // The staff number comes from the employee, not the NI letter. All
                                // NI letter rows of an employee are added. A run of employees
                                // sharing one staff number keeps only the rows of its first
                                // employee.
                                if(blnAddEmployee)
                                {
                                    rlstEmployeeBFNI.Add(objBFNIClass);
                                }

                                // The tracker moves only when a row has been built. An employee
                                // with no NI letters at all leaves it holding the previous
                                // employee's staff number, which affects the check for the next
                                // employee.
                                strLastStaffNoInserted = objBFNIClass.strStaffNo;

                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Transpose FPS file type from IRenvelope to list(Of clsCompany.clsCompanyExport.clsCompanyExportFields)
        /// </summary>
        /// <param name="objDeserializedFPS"></param>
        /// <returns></returns>
        public bool ConvertFPSObjectToCompanyList(BRASAVEL.Functions.FPS1718.IRenvelope objDeserializedFPS, ref List<clsCompany.clsCompanyExport.clsCompanyExportFields> rlstCompany,
                                                        string vstrXmlPath, bool vblnUseFilenameAsCompanyName, ref List<clsMessage> rlsMessage)
        {
            // The method returns true unless an exception is rethrown, and it adds exactly one
            // company entry to the list.
            bool blnResult = true;
            clsCompany.clsCompanyExport.clsCompanyExportFields objCompanyClass = new clsCompany.clsCompanyExport.clsCompanyExportFields();
            clsString cls = new clsString();

            try
            {
                //Add XML filename
                if(vblnUseFilenameAsCompanyName)
                {
                    // This first assignment is immediately replaced by the TruncateString result
                    // on the next line, which uses 50 as the length limit.
                    objCompanyClass.strCompanyName = Path.GetFileNameWithoutExtension(vstrXmlPath);

                    objCompanyClass.strCompanyName = cls.TruncateString(Path.GetFileNameWithoutExtension(vstrXmlPath), 50);
                }

                // This is reached whether or not the filename option is set. When the name is
                // still empty, a placeholder is used instead.
                if(objCompanyClass.strCompanyName.Length == 0)
                {
                    // The placeholder joins the literal prefix with OfficeNo and PayeRef. For
                    // example, OfficeNo 123 and PayeRef AB456 give "[Insert Company Name Here]
                    // 123-AB456".
                    objCompanyClass.strCompanyName = "[Insert Company Name Here] " + objDeserializedFPS.FullPaymentSubmission.EmpRefs.OfficeNo + "-" + objDeserializedFPS.FullPaymentSubmission.EmpRefs.PayeRef;
                }

                //Account office ref
                objCompanyClass.strAccountOfficeRef = objDeserializedFPS.FullPaymentSubmission.EmpRefs.AORef;
                //Tax Ref
                objCompanyClass.strTaxRef = objDeserializedFPS.FullPaymentSubmission.EmpRefs.PayeRef;
                //Tax District
                objCompanyClass.strTaxDistrict = objDeserializedFPS.FullPaymentSubmission.EmpRefs.OfficeNo;

                //Add to list
                rlstCompany.Add(objCompanyClass);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            // The return value is true whenever no exception occurs, so the caller's company
            // branch is taken on every normal completion.
            return blnResult;
        }

        /// <summary>
        /// Transpose FPS file type from IRenvelope to list(Of clsEmployee.clsEmployeeExport.clsEmployeeExportFields)
        /// </summary>
        /// <param name="robjDeserializedFPS"></param>
        /// <param name="rlstEmployee"></param>
        /// <returns></returns>
        public bool ConvertFPSObjectToEmployeeList(BRASAVEL.Functions.FPS1718.IRenvelope robjDeserializedFPS, ref List<clsEmployee.clsEmployeeExport.clsEmployeeExportFields> rlstEmployee,
                                                    ref List<clsMessage> rlsMessage)
        {
            // The method returns true unless an exception is rethrown.
            bool blnResult = true;
            string strLastStaffNoInserted = "";

            try
            {
                // There is one export row per FPS employee item, subject to the adjacent-duplicate
                // rule below.
                foreach (BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployee objFullPaymentSubmissionEmployee in robjDeserializedFPS.FullPaymentSubmission.Items)
                {
                    clsEmployee.clsEmployeeExport.clsEmployeeExportFields objEmployeeClass = new clsEmployee.clsEmployeeExport.clsEmployeeExportFields();

                    // Details must run before employment. The staff-number warnings in
                    // ConvertEmploymentToEmployee quote strForenames and strSurname, which are
                    // filled by the details step.
                    ConvertEmployeeDetailsToEmployee(ref objEmployeeClass, objFullPaymentSubmissionEmployee);
                    ConvertEmploymentToEmployee(ref objEmployeeClass, objFullPaymentSubmissionEmployee, ref rlsMessage);

                    //Multiple Employments check - No FPS Data for this feature
                    if(objEmployeeClass.strStaffNo != strLastStaffNoInserted)
                    {
                        // As in the BF list, only consecutive items with the same staff number
                        // collapse. Items A, A, B, A give rows A, B, A, and each kept row holds
                        // its first item's data.
                        rlstEmployee.Add(objEmployeeClass);
                    }

                    strLastStaffNoInserted = objEmployeeClass.strStaffNo;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Gather all employee details from imported FPS file and add to class clsEmployee
        /// </summary>
        /// <param name="robjEmployee"></param>
        /// <param name="vobjFullPaymentSubmissionEmployee"></param>
        /// <returns></returns>
        public bool ConvertEmployeeDetailsToEmployee(ref clsEmployee.clsEmployeeExport.clsEmployeeExportFields robjEmployee, BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployee vobjFullPaymentSubmissionEmployee)
        {
            // The method returns true unless an exception is rethrown. Each field is copied only
            // when the FPS value is non-null, so absent values keep the defaults of the fields
            // object.
            bool blnResult = true;

            try
            {
                #region Details

                #region Names
                //Title
                if(vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Ttl != null)
                {
                    // A title copied here blocks the gender-based default title applied further
                    // down, because that default is used only when strTitle is empty.
                    robjEmployee.strTitle = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Ttl;
                }

                //Surame
                if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Sur != null)
                {
                    robjEmployee.strSurname = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Sur;
                }
                //Forename
                if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Fore != null)
                {
                    string[] strForenames = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Name.Fore;

                    foreach (string strForename in strForenames)
                    {
                        // Forenames are joined with single spaces. For example, Fore = ["Anna",
                        // "Marie"] gives "Anna Marie". The Length check relies on strForenames
                        // being a non-null string on the new fields object.
                        if (robjEmployee.strForenames.Length == 0)
                        {
                            robjEmployee.strForenames = strForename;
                        }
                        else
                        {
                            robjEmployee.strForenames = robjEmployee.strForenames + " " + strForename;
                        }
                    }
                }

                #endregion

                //National Insurance Number
                if(vobjFullPaymentSubmissionEmployee.EmployeeDetails.NINO != null)
                {
                    robjEmployee.strNINumber = vobjFullPaymentSubmissionEmployee.EmployeeDetails.NINO;
                }

                #endregion

                #region Address

                // DOB, gender and passport are set whether or not an address is present.
                if(vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address != null)
                {
                    // The Line array is mapped by position into address fields one to four, each
                    // guarded by the array's upper bound. With three lines the upper bound is 2,
                    // so lines one, two and three are set and line four is not.
                    string[] strAddressItems = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Line;

                    int intAddressItemUpperLimit = strAddressItems.GetUpperBound(0);

                    //Address Line 1
                    if (strAddressItems.GetUpperBound(0) > 0)
                    {
                        robjEmployee.strAddress1 = strAddressItems[0];
                    }

                    //Address Line 2
                    if (strAddressItems.GetUpperBound(0) > 0)
                    {
                        robjEmployee.strAddress2 = strAddressItems[1];
                    }

                    //Address Line 3
                    if (strAddressItems.GetUpperBound(0) > 1)
                    {
                        robjEmployee.strAddress3 = strAddressItems[2];
                    }

                    //Address Line 4
                    if (strAddressItems.GetUpperBound(0) > 2)
                    {
                        robjEmployee.strAddress4 = strAddressItems[3];
                    }

                    //Post Code
                    if(vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Item != null)
                    {
                        // The postcode comes from Address.Item and is set only when an address
                        // element exists.
                        robjEmployee.strPostcode = vobjFullPaymentSubmissionEmployee.EmployeeDetails.Address.Item;
                    }
                }

                    #endregion

                    #region Other

                    //D.O.B
                    DateTime strTemp = vobjFullPaymentSubmissionEmployee.EmployeeDetails.BirthDate;
                    // BirthDate is a DateTime, so it is formatted as day/month/year. For example,
                    // 5 March 1990 gives 05/03/1990 when the culture's date separator is a slash.
                    robjEmployee.strDOB = vobjFullPaymentSubmissionEmployee.EmployeeDetails.BirthDate.ToString("dd/MM/yyyy");

                    //Gender
                    if(vobjFullPaymentSubmissionEmployee.EmployeeDetails.Gender == BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployeeEmployeeDetailsGender.M)
                    {
                        // strGender takes the enum name, here "M". A gender that is neither M nor
                        // F leaves both gender and title untouched.
                        robjEmployee.strGender = BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployeeEmployeeDetailsGender.M.ToString();

                        // "Mr" is used only when the FPS gave no title. A title copied earlier is
                        // kept.
                        if(robjEmployee.strTitle.Length == 0)
                        {
                            robjEmployee.strTitle = "Mr";
                        }
                    }
                    else if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.Gender == BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployeeEmployeeDetailsGender.F)
                    {
                        robjEmployee.strGender = BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployeeEmployeeDetailsGender.F.ToString();

                        if (robjEmployee.strTitle.Length == 0)
                        {
                            // For F the fallback title is "Mrs", and again it applies only when no
                            // title was supplied.
                            robjEmployee.strTitle = "Mrs";
                        }
                    }

                    //PassPort
                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.PassportNumber != null)
                    {
                        // A passport number is copied only when present. Otherwise strPassportNo
                        // keeps its default.
                        robjEmployee.strPassportNo = vobjFullPaymentSubmissionEmployee.EmployeeDetails.PassportNumber;
                    }

                #endregion
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Gather all employment details from imported FPS file and add to class clsEmployee
        /// </summary>
        /// <param name="robjEmployee"></param>
        /// <param name="vobjFullPaymentSubmissionEmployee"></param>
        /// <returns></returns>
        public bool ConvertEmploymentToEmployee(ref clsEmployee.clsEmployeeExport.clsEmployeeExportFields robjEmployee, BRASAVEL.Functions.FPS1718.FullPaymentSubmissionEmployee vobjFullPaymentSubmissionEmployee,
                                                    ref List<clsMessage> rlsMessage)
        {
            // The method returns true unless an exception is rethrown. Warnings about missing
            // identifiers go into rlsMessage instead of failing the conversion.
            bool blnResult = true;
            clsString cls = new clsString();
            clsEmployee clsEmployee = new clsEmployee();
            clsPay clsPay = new clsPay();

            string strDirTaxBasis = "";
            string strEmpeeContribOnlyNILetter = "";
            int intPayFrequencyPeriodsCovered = 0;
            // Both dates start at the tax-year start. They change only when
            // GetStartAndEndOfTaxPeriod is called for a director appointment week.
            DateTime dtmStartDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;
            DateTime dtmEndDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart;

            try
            {
                #region Staff Number

                //Staff number
                if (vobjFullPaymentSubmissionEmployee.Employment[0].PayId != null)
                {
                    // A PayId fills both the IRPR number and the staff number. The NINO fallback
                    // below sets only the staff number.
                    robjEmployee.strIRPRNumber = vobjFullPaymentSubmissionEmployee.Employment[0].PayId;
                    robjEmployee.strStaffNo = vobjFullPaymentSubmissionEmployee.Employment[0].PayId;
                }
                else
                {
                    if (vobjFullPaymentSubmissionEmployee.EmployeeDetails.NINO != null)
                    {
                        // When there is no PayId, the NINO becomes the staff number and a warning
                        // is logged. The warning asks the user to check for multiple employments,
                        // since one NINO may then stand for several payroll records.
                        robjEmployee.strStaffNo = vobjFullPaymentSubmissionEmployee.EmployeeDetails.NINO;

                        rlsMessage.Add(new clsMessage("Validation Warning", "Staff Number", robjEmployee.strForenames + " " + robjEmployee.strSurname + " has no Staff Number so the NI Number has been used. Please check for any multiple employments.",
                                                        MessageType.Warning));
                    }
                    else
                    {
                        // With neither a PayId nor a NINO, strStaffNo is not assigned here and
                        // only this warning is recorded.
                        rlsMessage.Add(new clsMessage("Validation Warning", "Staff Number", robjEmployee.strForenames + " " + robjEmployee.strSurname + " has no Staff Number ,IRPR Number or NI Number.",
                                                        MessageType.Warning));
                    }
                }

                #endregion

                #region Pay Frequency

                // This must run before the salary step at the end, which reads
                // robjEmployee.strPayFrequency. The FPS pay frequency is passed as its enum name.
                clsEmployee.ConvertPayFreqToEmployee(ref robjEmployee, vobjFullPaymentSubmissionEmployee.Employment[0].Payment.PayFreq.ToString());
                
                //Normal hours for employee
                robjEmployee.strNormalHoursWorked = vobjFullPaymentSubmissionEmployee.Employment[0].Payment.HoursWorked.ToString();


                #endregion

                #region Tax

                if (vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxCode.Value != null)
                {
                    // The tax code value is converted with ToString. The cumulative basis is
                    // changed only by the check that follows.
                    robjEmployee.strCurTaxCode = vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxCode.Value.ToString();

                    // The Specified flag is the XmlSerializer marker showing whether the optional
                    // element was present. The basis becomes "NO" (non-cumulative) only when the
                    // element was present and set to yes. Otherwise strCumulativeTaxBasis is not
                    // assigned here.
                    if(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxCode.BasisNonCumulativeSpecified == true &&
                                vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxCode.BasisNonCumulative == FullPaymentSubmission_YesType.yes)
                    {
                        robjEmployee.strCumulativeTaxBasis = FullPaymentSubmission_YesNoType.no.ToString().ToUpper();   
                    }
                }

                #endregion

                #region National Insurance Code and Student Loan

                if(vobjFullPaymentSubmissionEmployee.Employment[0].NIlettersAndValues != null)
                {
                    // Only the first NI letter of the first employment becomes the employee's NI
                    // code. Any other letters appear only in the BFNI rows.
                    robjEmployee.strNICode = vobjFullPaymentSubmissionEmployee.Employment[0].NIlettersAndValues[0].NIletter.ToString();
                }

                if (vobjFullPaymentSubmissionEmployee.Employment[0].Starter != null)
                {

                    #region Start Date

                    DateTime strTemp = vobjFullPaymentSubmissionEmployee.Employment[0].Starter.StartDate;
                    // The join date and previous-employment student loan are set only when a
                    // Starter element exists.
                    robjEmployee.strJoinDate = vobjFullPaymentSubmissionEmployee.Employment[0].Starter.StartDate.ToString("dd/MM/yyyy");

                    #endregion

                    #region Student Loan

                    // The student loan value is stored as its enum name in upper case, for example
                    // yes becomes "YES".
                    robjEmployee.strPrevEmpSloan = vobjFullPaymentSubmissionEmployee.Employment[0].Starter.StudentLoan.ToString().ToUpper();

                    #endregion
                }

                #endregion

                #region Leave Date

                // A leaving date later than the library's default DateTime value counts as
                // present. It sets both the leave date and payroll status "L".
                if (vobjFullPaymentSubmissionEmployee.Employment[0].LeavingDate > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    robjEmployee.strLeaveDate = vobjFullPaymentSubmissionEmployee.Employment[0].LeavingDate.ToString("dd/MM/yyyy");
                    robjEmployee.strPayrollStatus = "L";
                }

                #endregion

                #region Director

                // An absent DirectorsNIC gives NO and NO. AL gives director YES with NI flag NO,
                // and AN gives YES and YES. Any other value leaves both fields as they were.
                if (!vobjFullPaymentSubmissionEmployee.Employment[0].DirectorsNICSpecified)
                {
                    robjEmployee.strDirector = "NO";
                    robjEmployee.strDirectorApplyNI = "NO";
                }
                else if (vobjFullPaymentSubmissionEmployee.Employment[0].DirectorsNIC == FullPaymentSubmissionEmployeeEmploymentDirectorsNIC.AL)
                {
                    robjEmployee.strDirector = "YES";
                    robjEmployee.strDirectorApplyNI = "NO";
                }
                else if (vobjFullPaymentSubmissionEmployee.Employment[0].DirectorsNIC == FullPaymentSubmissionEmployeeEmploymentDirectorsNIC.AN)
                {
                    robjEmployee.strDirector = "YES";
                    robjEmployee.strDirectorApplyNI = "YES";
                }

                // TaxWkOfApptOfDirector is text. A null or non-numeric value fails TryParse and
                // leaves the counter at 0, so no director date is set.
                if (int.TryParse( vobjFullPaymentSubmissionEmployee.Employment[0].TaxWkOfApptOfDirector, out intPayFrequencyPeriodsCovered))
                {
                    if (intPayFrequencyPeriodsCovered > 0)
                    {
                        // The appointment week is treated as a weekly period number. For example,
                        // a value of 10 sets dtmDirectorDate to the start date of weekly period
                        // 10. The end date is not used afterwards.
                        clsPay.GetStartAndEndOfTaxPeriod(intPayFrequencyPeriodsCovered, "Weekly", ref dtmStartDate, ref dtmEndDate);
                        robjEmployee.dtmDirectorDate = dtmStartDate;
                    }
                }

                #endregion

                #region Variable

                // Salary is derived only when both PeriodsCovered and TaxablePay pass the
                // IsNumeric check. Otherwise dblSalary keeps its default.
                if (cls.IsNumeric(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.PeriodsCovered) && cls.IsNumeric(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxablePay.ToString()))
                {
                    float sngPeriod = float.Parse(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.PeriodsCovered);
                    float sngSalary = float.Parse(vobjFullPaymentSubmissionEmployee.Employment[0].Payment.TaxablePay.ToString());
                    // The taxable pay, periods covered and pay frequency are passed to
                    // GetSalaryFromPayFrequencyForExport, and its result is stored as a float
                    // salary.
                    robjEmployee.dblSalary = (float)clsEmployee.GetSalaryFromPayFrequencyForExport(sngSalary, sngPeriod, robjEmployee.strPayFrequency);
                }
                #endregion
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        /// <summary>
        /// Process Tax Uplift
        /// </summary>
        /// <param name="rstrCurTaxCode"></param>
        /// <param name="rstrMessage"></param>
        /// <returns></returns>
        public bool UpliftTaxCodes(ref string rstrCurTaxCode, ref string rstrMessage)
        {
            // The method returns true unless an exception is rethrown, whether or not the tax code
            // actually changed.
            bool blnResult = true;
            BELDAVO.PAYEX clsPAYE = new BELDAVO.PAYEX();

            string strCurTaxCode = "";
            // The group list and uplift list are both filled by PAYEX builder methods and then
            // passed to its UpliftTaxCodes call below.
            List<string> lstTaxCodeGroup = new List<string>();
            List<string> lstTaxCodeUplift = new List<string>();
            int intTaxCodeSize = 0;

            try
            {
                //Build Tax Code Group List
                clsPAYE.BuildTaxCodeGroupList(ref lstTaxCodeGroup);

                //Build Tax Code Uplift List
                clsPAYE.BuildTaxCodeUpliftList(ref lstTaxCodeUplift);

                //Uplift tax code and any changes will be written to rstrMessage
                if (clsPAYE.UpliftTaxCodes(rstrCurTaxCode, ref strCurTaxCode, ref intTaxCodeSize, lstTaxCodeGroup, lstTaxCodeUplift, ref rstrMessage))
                {
                    // The caller's tax code is replaced only when the PAYEX uplift returns true.
                    // Otherwise rstrCurTaxCode keeps its input value, and any message is left in
                    // rstrMessage.
                    rstrCurTaxCode = strCurTaxCode;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnResult;
        }

        #endregion
    }
}
