/*
 * Writes submission data to files in a folder tree below the working directory, and later renames
 * a pending file when its status changes. StoreNESTXML and StorePensionSyncXML check the inputs,
 * turn pension enums into a submission name and a status, and pass everything to StoreSubmission.
 * StoreSubmission and RenamePendingXML both replace slashes in the names and call
 * BuildSubmissionFolderPath and BuildSubmissionFilename. A file is therefore found again only when
 * the same company, employee, categories, message name, frequency letter, period and ID are
 * passed. User-facing problems go into the ref message list, and the class keeps no fields.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;
using System.Xml.XPath;
using System.IO;
using DraleRix.Generic;
using DraleRix.Payroll.EnumConversion;
using static DraleRix.Generic.Enums;
using static DraleRix.Payroll.Enums;

namespace DraleRix.Payroll
{
    /// <summary>
    /// Summary description for clsAudit.
    /// </summary>
    public class clsAudit
    {
        #region StoreSubmission
        /// <summary>
        /// Writes vstrSubmissionData as one file. The names are cleaned, then the folder path and
        /// file name are built and handed to clsIO.SaveTextFile with the extension given by
        /// venmFileType. When the save runs, its result becomes the return value.
        /// </summary>
        internal bool StoreSubmission(string vstrCompanyName, string vstrEmployeeName, AuditCategory venmAuditCategory, AuditSubCategory venmAuditSubCategory, string vstrSubmissionMessageName, SubmissionStatus venmSubmissionStatus, int vintSubmissionID, string vstrPayFrequencyInitial, int vintPayPeriod, string vstrSubmissionData, FileExtension venmFileType, ref string rstrFileName, ref List<clsMessage> rlsMessage)
        {
            bool blnRes = true;
            string strSubmissionFolderPath = "";
            string strSubmissionFilename = "";
            clsIO objIO = new clsIO();
            List<clsMessage> lsMessage = new List<clsMessage>();
            try
            {
                //ensure company is allowed
                vstrCompanyName = vstrCompanyName.Replace("\\", " ").Replace("/", " ");
                // With the company line above, slashes become spaces because both names end up in
                // paths; "A/B Ltd" would otherwise add a folder level.
                vstrEmployeeName = vstrEmployeeName.Replace("\\", " ").Replace("/", " ");
                if (BuildSubmissionFolderPath(vstrCompanyName, venmAuditSubCategory, venmAuditCategory, vstrSubmissionMessageName, ref strSubmissionFolderPath))
                {
                    if (BuildSubmissionFilename(vstrCompanyName, vstrEmployeeName, venmAuditSubCategory, venmAuditCategory, venmSubmissionStatus, vstrPayFrequencyInitial, vintPayPeriod, vintSubmissionID, ref strSubmissionFilename))
                    {
                        blnRes = objIO.SaveTextFile(strSubmissionFolderPath, strSubmissionFilename, venmFileType, vstrSubmissionData, true, ref lsMessage);
                        // rstrFileName receives the built name without its folder, whatever
                        // SaveTextFile returns.
                        rstrFileName = strSubmissionFilename;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnRes;
        }

        /// <summary>
        /// Builds &lt;working
        /// directory&gt;/XML/&lt;company&gt;/&lt;category&gt;/&lt;sub-category&gt;/, and adds one
        /// more level when a message name is given; the path always ends in '/'. The root follows
        /// Environment.CurrentDirectory, so files land elsewhere if the process changes its working
        /// directory.
        /// </summary>
        public bool BuildSubmissionFolderPath(string vstrCompanyName, AuditSubCategory venmAuditSubCategory, AuditCategory venmAuditCategory, string vstrSubmissionMessageName, ref string rstrFolderPath)
        {
            bool blnRes = true;
            clsEnumConversion objEnumConversion = new clsEnumConversion();
            string strAuditCategory = "";
            string strAuditSubCategory = "";
            try
            {
                blnRes = objEnumConversion.GetAuditCategoryFromEnum(venmAuditCategory, ref strAuditCategory);
                blnRes = objEnumConversion.GetAuditSubCategoryFromEnum(venmAuditSubCategory, ref strAuditSubCategory);
                rstrFolderPath = Environment.CurrentDirectory + @"/XML/" + vstrCompanyName + "/" + strAuditCategory + @"/" + strAuditSubCategory + "/";
                if (vstrSubmissionMessageName != "")
                {
                    rstrFolderPath = rstrFolderPath + vstrSubmissionMessageName + @"/";
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnRes;
        }

        /// <summary>
        /// Builds
        /// &lt;status&gt;_&lt;company&gt;_[&lt;employee&gt;_]&lt;category&gt;_&lt;sub-category&gt;_&lt;frequency&gt;&lt;period&gt;_ID&lt;id&gt;,
        /// leaving out the employee part when the name is "". For frequency "M", period 3 and ID 42
        /// the name ends "_M3_ID42". No extension is added here; RenamePendingXML appends ".xml"
        /// itself.
        /// </summary>
        public bool BuildSubmissionFilename(string vstrCompanyName, string vstrEmployeeName, AuditSubCategory venmAuditSubCategory, AuditCategory venmAuditCategory, SubmissionStatus venmSubmissionStatus, string vstrPayFrequencyInitial, int vintPayPeriod, int vintSubmissionID, ref string rstrFilename)
        {
            bool blnRes = true;
            string strSubmissionStatus = "";
            clsEnumConversion objEnumConversion = new clsEnumConversion();
            string strAuditCategory = "";
            string strAuditSubCategory = "";
            try
            {
                blnRes = objEnumConversion.GetAuditCategoryFromEnum(venmAuditCategory, ref strAuditCategory);
                blnRes = objEnumConversion.GetAuditSubCategoryFromEnum(venmAuditSubCategory, ref strAuditSubCategory);
                objEnumConversion.GetSubmissionStatusFromEnum(venmSubmissionStatus, ref strSubmissionStatus);
                rstrFilename = strSubmissionStatus + "_" + vstrCompanyName + "_";
                if (vstrEmployeeName != "")
                {
                    rstrFilename = rstrFilename + vstrEmployeeName + "_";
                }
                rstrFilename = rstrFilename + strAuditCategory + "_" + strAuditSubCategory + "_" + vstrPayFrequencyInitial + Convert.ToString(vintPayPeriod) + "_ID" + Convert.ToString(vintSubmissionID);
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnRes;
        }
        #endregion

        #region NEST
        /// <summary>
        /// Checks run in order. An empty company adds a Critical message and returns false.
        /// Otherwise, empty XML adds only a Warning and returns true without writing. Otherwise the
        /// pay frequency is cut to its first letter, so "Monthly" becomes "M". Only then are the
        /// NEST type and status converted, and each failed conversion adds a Critical message and
        /// returns false.
        /// </summary>
        public bool StoreNESTXML(string vstrCompanyName, Pensions.Enums.NESTSubmissionType venmNestSubmissionType, string vstrPayFrequency, int vintPayPeriod, Pensions.Enums.NESTSubmissionStatus venmSubmissionStatus, Boolean vblnResponse, int vintTransactionID, string vstrStrXML, ref string rstrFileName, ref List<clsMessage> rlsMessage)
        {
            bool blnRes = true;
            string strSubmissionName = "";
            Pensions.EnumConversion.clsEnumConversion objEnumConversion = new Pensions.EnumConversion.clsEnumConversion();
            SubmissionStatus venmPayrollSubmissionStatus = SubmissionStatus.None;
            try
            {
                if (vstrCompanyName == "")
                {
                    rlsMessage.Add(new clsMessage("Store XML - A company name must be provided.", Generic.Enums.MessageType.Critical));
                    blnRes = false;
                }
                else if (vstrStrXML == "")
                {
                    rlsMessage.Add(new clsMessage("Store XML - No XML Provided.", Generic.Enums.MessageType.Warning));
                }
                else if (vstrPayFrequency != "")
                {
                    vstrPayFrequency = vstrPayFrequency[0].ToString();
                }
                if (blnRes && vstrStrXML != "")
                {
                    blnRes = objEnumConversion.GetNESTSubmissionTypeFromEnum(venmNestSubmissionType, ref strSubmissionName);
                    if (blnRes)
                    {
                        // The converted status serves only as a check. On success it is replaced
                        // by Response or Successful according to vblnResponse, and that value goes
                        // into the file name.
                        blnRes = objEnumConversion.GetPayrollSubmissionStatusFromNestSubmissionStatus(venmSubmissionStatus, ref venmPayrollSubmissionStatus);
                        if (blnRes)
                        {
                            if (vblnResponse == true)
                            {
                                venmPayrollSubmissionStatus = SubmissionStatus.Response;
                            }
                            else
                            {
                                venmPayrollSubmissionStatus = SubmissionStatus.Successful;
                            }
                            // Stores with no employee name under the Pension category and NEST
                            // sub-category, one folder deeper for the submission type text.
                            blnRes = StoreSubmission(vstrCompanyName, "", AuditCategory.Pension, AuditSubCategory.NEST, strSubmissionName, venmPayrollSubmissionStatus, vintTransactionID, vstrPayFrequency, vintPayPeriod, vstrStrXML, FileExtension.XML, ref rstrFileName, ref rlsMessage);
                        }
                        else
                        {
                            rlsMessage.Add(new clsMessage("Unable to store submission XML - Invalid Submission Status", Generic.Enums.MessageType.Critical));
                            blnRes = false;
                        }
                    }
                    else
                    {
                        rlsMessage.Add(new clsMessage("Unable to store submission XML - Invalid Submission Type", Generic.Enums.MessageType.Critical));
                        blnRes = false;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnRes;
        }

        /// <summary>
        /// Rebuilds the path and name that a file saved with status Unsubmitted would have, then
        /// renames the file to carry venmNewSubmissionStatus. The arguments must match those used
        /// when storing, or the source name differs and the move fails. Returns false when either
        /// builder fails or when the file is locked, missing or not accessible.
        /// </summary>
        internal bool RenamePendingXML(string vstrCompanyName, string vstrEmployeeName, AuditSubCategory venmSubCategory, AuditCategory venmCategory, string vstrSubmissionMessageName, string vstrPayFrequencyInitial, int vintPayPeriod, int vintSubmissionID, SubmissionStatus venmNewSubmissionStatus)
        {
            bool blnRes = true;
            string strFolderPath = "";
            string strOldSubmissionFilename = "";
            string strNewSubmissionFilename = "";
            string strNewSubmissionStatus = "";
            string strOldFilepath = "";
            string strNewFilepath = "";
            clsEnumConversion objEnumConversion = new clsEnumConversion();
            try
            {
                vstrCompanyName = vstrCompanyName.Replace("\\", " ").Replace("/", " ");
                vstrEmployeeName = vstrEmployeeName.Replace("\\", " ").Replace("/", " ");
                if (BuildSubmissionFolderPath(vstrCompanyName, venmSubCategory, venmCategory, vstrSubmissionMessageName, ref strFolderPath))
                {
                    if (BuildSubmissionFilename(vstrCompanyName, vstrEmployeeName, venmSubCategory, venmCategory, SubmissionStatus.Unsubmitted, vstrPayFrequencyInitial, vintPayPeriod, vintSubmissionID, ref strOldSubmissionFilename))
                    {
                        objEnumConversion.GetSubmissionStatusFromEnum(venmNewSubmissionStatus, ref strNewSubmissionStatus);
                        // String.Replace changes every occurrence of "Unsubmitted" in the name,
                        // including one inside a company or employee name.
                        strNewSubmissionFilename = strOldSubmissionFilename.Replace("Unsubmitted", strNewSubmissionStatus);
                        strOldFilepath = strFolderPath + strOldSubmissionFilename + ".xml";
                        strNewFilepath = strFolderPath + strNewSubmissionFilename + ".xml";
                        // Move fails if the target exists, so any earlier file with the new status
                        // is deleted first, but only when the source file exists. File.Delete
                        // doesn't throw when the file is absent.
                        if (File.Exists(strOldFilepath))
                        {
                            File.Delete(strNewFilepath);
                        }
                        // A missing source file makes Move throw FileNotFoundException, which the
                        // handler below turns into false.
                        File.Move(strOldFilepath, strNewFilepath);
                    }
                    else
                    {
                        blnRes = false;
                    }
                }
                else
                {
                    blnRes = false;
                }
            }
            catch (IOException exc)
            {
                // FileNotFoundException and DirectoryNotFoundException derive from IOException, so
                // they land here. A sharing violation is recognised only by its English message
                // text, and other IO errors are rethrown.
                if (exc.Message.Contains("The process cannot access the file") || exc is FileNotFoundException || exc is DirectoryNotFoundException)
                {
                    blnRes = false;
                }
                else
                {
                    throw exc;
                }
            }
            catch (Exception exc)
            {
                // UnauthorizedAccessException is not an IOException, so it arrives here. It and
                // any exception whose message mentions a missing file give false, matched on
                // English text.
                if (exc.Message.Contains("Access to the path"))
                {
                    blnRes = false;
                }
                else if (exc.Message.Contains("Could not find file"))
                {
                    blnRes = false;
                }
                else
                {
                    throw exc;
                }
            }
            return blnRes;
        }

        #endregion

        #region PensionSync
        /// <summary>
        /// Same checks and flow as StoreNESTXML, but with the PensionSync sub-category and no
        /// status conversion. The status in the file name comes from vblnResponse alone: Response
        /// when true, Successful otherwise.
        /// </summary>
        public bool StorePensionSyncXML(string vstrCompanyName, Pensions.Enums.PensionSyncSubmissionType venmPensionSyncSubmissionType, string vstrPayFrequency, int vintPayPeriod, SubmissionStatus venmSubmissionStatus, Boolean vblnResponse, int vintTransactionID, string vstrStrXML, ref string rstrFileName, ref List<clsMessage> rlsMessage)
        {
            bool blnRes = true;
            string strSubmissionName = "";
            Pensions.EnumConversion.clsEnumConversion objEnumConversion = new Pensions.EnumConversion.clsEnumConversion();
            SubmissionStatus venmPayrollSubmissionStatus = SubmissionStatus.None;
            try
            {
                if (vstrCompanyName == "")
                {
                    rlsMessage.Add(new clsMessage("Store XML - A company name must be provided.", Generic.Enums.MessageType.Critical));
                    blnRes = false;
                }
                else if (vstrStrXML == "")
                {
                    rlsMessage.Add(new clsMessage("Store XML - No XML Provided.", Generic.Enums.MessageType.Warning));
                }
                else if (vstrPayFrequency != "")
                {
                    // Reached only when both company and XML are given, because this is the last
                    // branch of the else-if chain; "Weekly" becomes "W".
                    vstrPayFrequency = vstrPayFrequency[0].ToString();
                }
                if (blnRes && vstrStrXML != "")
                {
                    blnRes = objEnumConversion.GetPensionSyncSubmissionTypeFromEnum(venmPensionSyncSubmissionType, ref strSubmissionName);
                    if (blnRes)
                    {
                        if (vblnResponse == true)
                        {
                            venmPayrollSubmissionStatus = SubmissionStatus.Response;
                        }
                        else
                        {
                            venmPayrollSubmissionStatus = SubmissionStatus.Successful;
                        }
                        blnRes = StoreSubmission(vstrCompanyName, "", AuditCategory.Pension, AuditSubCategory.PensionSync, strSubmissionName, venmPayrollSubmissionStatus, vintTransactionID, vstrPayFrequency, vintPayPeriod, vstrStrXML, FileExtension.XML, ref rstrFileName, ref rlsMessage);
                    }
                    else
                    {
                        rlsMessage.Add(new clsMessage("Unable to store submission XML - Invalid Submission Type", Generic.Enums.MessageType.Critical));
                        blnRes = false;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnRes;
        }
        #endregion
    }
}
