/*
 * Saves submission data as audit files and renames pending ones once the outcome is known.
 * StoreNESTXML and StorePensionSyncXML check their input, turn pension enums into a submission
 * type name and a Response or Successful status, and pass everything to StoreSubmission.
 * StoreSubmission turns slashes in the company and employee names into spaces, gets the folder
 * from BuildSubmissionFolderPath and the name from BuildSubmissionFilename, and writes through
 * clsIO.SaveTextFile with overwrite on. RenamePendingXML rebuilds the same folder and name with
 * the Unsubmitted status to find the pending file, so storing and renaming must use these two
 * builders with the same inputs for the rename to locate what was stored.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml.Serialization;

using GalneRen.Generic;
using GalneRen.Generic.Enums;
using GalneRen.Payroll.Enums;
using GalneRen.Pensions.Enums;

using GalneRen.Payroll.EnumConversion;


namespace GalneRen.Payroll
{
    /// --------------------------------------------------------------------------------------------------------------------------
    /// Class	        : Payroll.clsAudit
    /// 
    /// <summary>
    /// Class performs the auditing of submissions by storing the submitted and received data as files within a folder
    /// structure built from the company name, audit category, audit sub category and submission message name.
    /// 
    /// <para>
    /// Pending submissions can be renamed to reflect their new submission status.
    /// </para>
    /// </summary>
    /// --------------------------------------------------------------------------------------------------------------------------
    public class clsAudit
    {
        internal bool StoreSubmission(string vstrCompanyName, 
                                      string vstrEmployeeName, 
                                      AuditCategory venmAuditCategory,
                                      AuditSubCategory venmAuditSubCategory, 
                                      string vstrSubmissionMessageName, 
                                      SubmissionStatus venmSubmissionStatus,
                                      int vintSubmissionID, 
                                      string vstrPayFrequencyInitial, 
                                      int vintPayPeriod, 
                                      string vstrSubmissionData, 
                                      FileExtension venmFileType,
                                      ref string rstrFileName,
                                      ref List<clsMessage> rlsMessage)
        {
            bool blnReturn = true;
            string strFolderPath = "";
            string strFileName = "";
            clsIO objIO = new clsIO();
            List<clsMessage> lsMessage = new List<clsMessage>();

            try
            {
                // Slashes become spaces so a name like 'A/B Ltd' stays one folder and one
                // file-name part, 'A B Ltd', instead of adding a folder level; RenamePendingXML
                // applies the same change so its rebuilt path matches.
                vstrCompanyName = vstrCompanyName.Replace("\\", " ").Replace("/", " ");

                vstrEmployeeName = vstrEmployeeName.Replace("\\", " ").Replace("/", " ");

                if (BuildSubmissionFolderPath(vstrCompanyName,
                                              venmAuditSubCategory,
                                              venmAuditCategory,
                                              vstrSubmissionMessageName,
                                              ref strFolderPath))
                {
                    if (BuildSubmissionFilename(vstrCompanyName,
                                          vstrEmployeeName,
                                          venmAuditSubCategory,
                                          venmAuditCategory,
                                          venmSubmissionStatus,
                                          vstrPayFrequencyInitial,
                                          vintPayPeriod,
                                          vintSubmissionID,
                                          ref strFileName))
                    {
                        // Overwrite is passed as true, so storing the same submission twice
                        // replaces the earlier file.
                        blnReturn = objIO.SaveTextFile(strFolderPath,
                                                       strFileName,
                                                       venmFileType,
                                                       vstrSubmissionData,
                                                       true,
                                                       ref lsMessage);

                        // Set once the save returns, whether it succeeded or not.
                        rstrFileName = strFileName;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Builds '&lt;cwd&gt;/XML/&lt;company&gt;/&lt;category&gt;/&lt;sub-category&gt;/' followed
        /// by '&lt;message name&gt;/' when a message name is given, using the texts the Payroll
        /// enum conversion gives for category and sub-category. Example: company 'Acme' and message
        /// name M give '&lt;cwd&gt;/XML/Acme/&lt;category&gt;/&lt;sub-category&gt;/M/'. The folder
        /// is not created here; SaveTextFile does that. The company name is used as given, so
        /// slashes must already be replaced.
        /// </summary>
        public bool BuildSubmissionFolderPath(string vstrCompanyName,
                                              AuditSubCategory venmAuditSubCategory,
                                              AuditCategory venmAuditCategory,
                                              string vstrSubmissionMessageName,
                                              ref string rstrFolderPath)
        {
            bool blnReturn = true;
            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strAuditCategory = "";
            string strAuditSubCategory = "";

            try
            {
                blnReturn = objEnumConversion.GetAuditCategoryFromEnum(venmAuditCategory, ref strAuditCategory);

                blnReturn = objEnumConversion.GetAuditSubCategoryFromEnum(venmAuditSubCategory, ref strAuditSubCategory);

                rstrFolderPath = Environment.CurrentDirectory + "/XML" + "/" + vstrCompanyName + @"/" + strAuditCategory + @"/" + strAuditSubCategory + @"/";

                if (vstrSubmissionMessageName != "")
                {
                    rstrFolderPath = rstrFolderPath + vstrSubmissionMessageName + @"/";
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Builds
        /// '&lt;status&gt;_&lt;company&gt;_[&lt;employee&gt;_]&lt;category&gt;_&lt;sub-category&gt;_&lt;frequency&gt;&lt;period&gt;_ID&lt;id&gt;'
        /// with no extension. Example: company 'Acme', no employee, frequency 'M', period 3 and
        /// submission ID 42 give
        /// '&lt;status&gt;_Acme_&lt;category&gt;_&lt;sub-category&gt;_M3_ID42'. RenamePendingXML
        /// relies on the status text appearing in this name.
        /// </summary>
        public bool BuildSubmissionFilename(string vstrCompanyName,
                                            string vstrEmployeeName,
                                            AuditSubCategory venmAuditSubCategory,
                                            AuditCategory venmAuditCategory,
                                            SubmissionStatus venmSubmissionStatus,
                                            string vstrPayFrequencyInitial,
                                            int vintPayPeriod,
                                            int vintSubmissionID,
                                            ref string rstrFilename)
        {
            bool blnReturn = true;
            string strSubmissionStatus = "";
            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();
            string strAuditCategory = "";
            string strAuditSubCategory = "";
            try
            {

                blnReturn = objEnumConversion.GetAuditCategoryFromEnum(venmAuditCategory, ref strAuditCategory);

                blnReturn = objEnumConversion.GetAuditSubCategoryFromEnum(venmAuditSubCategory, ref strAuditSubCategory);

                objEnumConversion.GetSubmissionStatusFromEnum(venmSubmissionStatus, ref strSubmissionStatus);

                rstrFilename = strSubmissionStatus
                                        + "_"
                                        + vstrCompanyName
                                        + "_";

                // An empty employee name omits both the name and its underscore, so company-level
                // files have no empty segment.
                if (vstrEmployeeName != "")
                {
                    rstrFilename = rstrFilename
                                        + vstrEmployeeName
                                        + "_";
                }

                // Frequency and period are joined without a separator and the ID gets an 'ID'
                // prefix, e.g. 'M' and 12 give 'M12' followed by '_ID42'.
                rstrFilename = rstrFilename
                                        + strAuditCategory
                                        + "_"
                                        + strAuditSubCategory
                                        + "_"
                                        + vstrPayFrequencyInitial
                                        + vintPayPeriod
                                        + "_ID" + vintSubmissionID;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Stores NEST XML through StoreSubmission under the Pension category and NEST
        /// sub-category, using the NEST submission type text as the message folder name and
        /// vintTransactionID as the submission ID. An empty company name gives a Critical message
        /// and false.
        /// </summary>
        public bool StoreNESTXML(string vstrCompanyName, 
                                    NESTSubmissionType venmNestSubmissionType,
                                    string vstrPayFrequency,
                                    int vintPayPeriod,
                                    NESTSubmissionStatus venmSubmissionStatus,                                
                                    bool vblnResponse,
                                    int vintTransactionID,
                                    string vstrStrXML, 
                                    ref string rstrFileName,
                                    ref List<clsMessage> rlsMessage)
                                    
        {
            bool blnReturn = true;
            string strPensionSyncSubmissionType = "";
            GalneRen.Pensions.EnumConversion.clsEnumConversion objEnumConveriosn = new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            SubmissionStatus enmSubmissionStatus = SubmissionStatus.None;

            try
            {
                if (vstrCompanyName == "")
                {
                    rlsMessage.Add(new clsMessage("Store XML - A company name must be provided.", MessageType.Critical));
                    blnReturn = false;
                }
                else if (vstrStrXML == "")
                {
                    rlsMessage.Add(new clsMessage("Store XML - No XML Provided.", MessageType.Warning));
                }
                else if (vstrPayFrequency != "")
                {     
                    // Only the first character of the frequency is kept for the file name, e.g.
                    // 'Monthly' becomes 'M'. This sits in the else-if chain, so it runs only when
                    // the company name and XML are both present, the only cases that go on to
                    // store.
                    vstrPayFrequency = vstrPayFrequency[0].ToString();
                }


                // Storing needs a company name and XML; empty XML skips it while blnReturn stays
                // true, so the caller sees success with only a Warning and an unchanged
                // rstrFileName.
                if (blnReturn && vstrStrXML != "")
                {
                    if (objEnumConveriosn.GetNESTSubmissionTypeFromEnum(venmNestSubmissionType, ref strPensionSyncSubmissionType))
                    {
                        // The mapped status only decides whether the call goes ahead: an unmapped
                        // NEST status is reported as invalid, and a mapped one is then replaced by
                        // Response or Successful just below.
                        if(objEnumConveriosn.GetPayrollSubmissionStatusFromNestSubmissionStatus(venmSubmissionStatus, 
                                                                                                ref enmSubmissionStatus))
                        {
                            if(vblnResponse == true)
                            {
                                enmSubmissionStatus = SubmissionStatus.Response;
                            }
                            else
                            {
                                enmSubmissionStatus = SubmissionStatus.Successful;
                            }

                            // No employee name is passed, so the file name has no employee
                            // segment; rlsMessage is forwarded, but StoreSubmission adds nothing
                            // to it.
                            blnReturn = StoreSubmission(vstrCompanyName, 
                                            "",
                                            AuditCategory.Pension,
                                            AuditSubCategory.NEST,
                                            strPensionSyncSubmissionType,
                                            enmSubmissionStatus,
                                            vintTransactionID,
                                            vstrPayFrequency,
                                            vintPayPeriod,
                                            vstrStrXML, 
                                            FileExtension.XML, 
                                            ref rstrFileName, 
                                            ref rlsMessage);
                        }
                        else
                        {
                            rlsMessage.Add(new clsMessage("Unable to store submission XML - Invalid Submission Status", MessageType.Critical));
                            blnReturn = false;
                        }
                    }
                    else
                    {
                        rlsMessage.Add(new clsMessage("Unable to store submission XML - Invalid Submission Type", MessageType.Critical));
                        blnReturn = false;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Moves a pending XML submission file to a name with the new status. It rebuilds the
        /// folder and the name the file would have with status Unsubmitted, swaps the text
        /// 'Unsubmitted' for the new status text, and renames within the same folder. Returns false
        /// when a builder fails or when the file is missing, locked or access is denied; other
        /// errors propagate.
        /// </summary>
        internal bool RenamePendingXML(string vstrCompanyName,
                                       string vstrEmployeeName,
                                       AuditSubCategory venmSubCategory,
                                       AuditCategory venmCategory,
                                       string vstrSubmissionMessageName,
                                       string vstrPayFrequencyInitial,
                                       int vintPayPeriod,
                                       int vintSubmissionID,
                                       SubmissionStatus venmNewSubmissionStatus)
        {
            bool blnReturn = true;
            string strOldFolderPath = "";
            string strNewFolderPath = "";
            string strOldFileName = "";
            string strNewFileName = "";
            string strOldFilePath = "";
            string strNewFilePath = "";
            string strNewSubmissionStatus = "";
            GalneRen.Payroll.EnumConversion.clsEnumConversion objEnumConversion = new GalneRen.Payroll.EnumConversion.clsEnumConversion();

            try
            {
                // Names are cleaned exactly as StoreSubmission cleans them; without this a name
                // with a slash would rebuild a different path from the one stored.
                vstrCompanyName = vstrCompanyName.Replace("\\", " ").Replace("/", " ");

                vstrEmployeeName = vstrEmployeeName.Replace("\\", " ").Replace("/", " ");

                if (BuildSubmissionFolderPath(vstrCompanyName,
                                              venmSubCategory,
                                              venmCategory,
                                              vstrSubmissionMessageName,
                                              ref strOldFolderPath))
                {
                    if (BuildSubmissionFilename(vstrCompanyName,
                                                vstrEmployeeName,
                                                venmSubCategory,
                                                venmCategory,
                                                SubmissionStatus.Unsubmitted,
                                                vstrPayFrequencyInitial,
                                                vintPayPeriod,
                                                vintSubmissionID,
                                                ref strOldFileName))
                    {
                        objEnumConversion.GetSubmissionStatusFromEnum(venmNewSubmissionStatus, ref strNewSubmissionStatus);

                        // String.Replace changes every occurrence, so 'Unsubmitted' inside a
                        // company or employee name is replaced too; if the name holds no such
                        // text, the new name equals the old one.
                        strNewFileName = strOldFileName.Replace("Unsubmitted", strNewSubmissionStatus);

                        // The extension is fixed at '.xml', so only files stored with an XML
                        // extension are found.
                        strOldFilePath = strOldFolderPath + strOldFileName + ".xml";

                        strNewFilePath = strOldFolderPath + strNewFileName + ".xml";


                        //Delete any existing file at the new path when the old file is present.
                        if (System.IO.File.Exists(strOldFilePath))
                        {
                            // File.Move fails when the destination exists, so a file already at
                            // the new name is deleted first, and File.Delete does nothing for a
                            // missing target. Deleting only when the old file is present keeps an
                            // earlier result in place when there is nothing to move; the Move then
                            // throws FileNotFoundException, which the catch turns into false.
                            System.IO.File.Delete(strNewFilePath);
                        }

                        //Rename the file.
                        System.IO.File.Move(strOldFilePath, strNewFilePath);
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (IOException ex)
            {
                // FileNotFoundException and DirectoryNotFoundException derive from IOException, so
                // a pending file or folder that is absent ends here with false, as does a file
                // held by another process.
                if (ex.Message.Contains("The process cannot access the file") || ex is FileNotFoundException || ex is DirectoryNotFoundException)
                {
                    //The file is currently in use or does not exist, the rename is skipped.
                    blnReturn = false;
                }
                else
                {
                    throw ex;
                }
            }
            catch (Exception ex)
            {
                // Denied access arrives as UnauthorizedAccessException, outside the IOException
                // branch, so it is recognised by its message text here and gives false.
                if (ex.Message.Contains("Access to the path"))
                {
                    //Access to the file is denied, the rename is skipped.
                    blnReturn = false;
                }
                else if (ex.Message.Contains("Could not find file"))
                {
                    //The file does not exist, the rename is skipped.
                    blnReturn = false;
                }
                else
                {
                    throw ex;
                }
            }


            return blnReturn;
        }

        /// <summary>
        /// Works as StoreNESTXML does, but for the PensionSync sub-category, with the type text
        /// from the PensionSync conversion as the message folder name. The stored status is
        /// Response when vblnResponse is true and Successful otherwise. Empty XML again gives only
        /// a Warning and true without writing.
        /// </summary>
        public bool StorePensionSyncXML(string vstrCompanyName,
                              PensionSyncSubmissionType venmPensionSyncSubmissionType,
                              string vstrPayFrequency,
                              int vintPayPeriod,
                              SubmissionStatus venmSubmissionStatus,
                              bool vblnResponse,
                              int vintTransactionID,
                              string vstrStrXML,
                              ref string rstrFileName,
                              ref List<clsMessage> rlsMessage)

        {
            bool blnReturn = true;
            string strPensionSyncSubmissionType = "";
            GalneRen.Pensions.EnumConversion.clsEnumConversion objEnumConveriosn = new GalneRen.Pensions.EnumConversion.clsEnumConversion();

            SubmissionStatus enmSubmissionStatus = SubmissionStatus.None;

            try
            {
                if (vstrCompanyName == "")
                {
                    rlsMessage.Add(new clsMessage("Store XML - A company name must be provided.", MessageType.Critical));
                    blnReturn = false;
                }
                else if (vstrStrXML == "")
                {
                    rlsMessage.Add(new clsMessage("Store XML - No XML Provided.", MessageType.Warning));
                }
                else if (vstrPayFrequency != "")
                {
                    // Only the first character is kept, e.g. 'Weekly' becomes 'W'; as in
                    // StoreNESTXML, this runs only when the company name and XML are present.
                    vstrPayFrequency = vstrPayFrequency[0].ToString();
                }


                if (blnReturn && vstrStrXML != "")
                {
                    if (objEnumConveriosn.GetPensionSyncSubmissionTypeFromEnum(venmPensionSyncSubmissionType, ref strPensionSyncSubmissionType))
                    {
                        if (vblnResponse == true)
                        {
                            enmSubmissionStatus = SubmissionStatus.Response;
                        }
                        else
                        {
                            enmSubmissionStatus = SubmissionStatus.Successful;
                        }

                        // The transaction ID becomes the submission ID, which gives the '_ID<id>'
                        // end of the file name.
                        blnReturn = StoreSubmission(vstrCompanyName,
                                                    "",
                                                    AuditCategory.Pension,
                                                    AuditSubCategory.PensionSync,
                                                    strPensionSyncSubmissionType,
                                                    enmSubmissionStatus,
                                                    vintTransactionID,
                                                    vstrPayFrequency,
                                                    vintPayPeriod,
                                                    vstrStrXML,
                                                    FileExtension.XML,
                                                    ref rstrFileName,
                                                    ref rlsMessage);
                    }
                    else
                    {
                        rlsMessage.Add(new clsMessage("Unable to store submission XML - Invalid Submission Type", MessageType.Critical));
                        blnReturn = false;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
    }
}
