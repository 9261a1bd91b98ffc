/*
 * Collects static and instance helpers for reading a setting from an INI file beside the executing
 * assembly, writing text files, checking files and extensions, and building paths and file names
 * under the current working directory. Each SaveTextFile overload follows the same order:
 * CheckSlashPositioning gives the directory a trailing separator, CheckAndCreateDirectory makes
 * sure it exists, and only then is the file written, so callers may pass a folder with or without
 * an ending slash. In the save methods, a file locked by another process or denied access becomes
 * a Critical entry in the caller's message list with a false result, while other exceptions are
 * rethrown. Name builders such as BuildInvoiceReportPath run text through CleanStringForFileName
 * before joining it into a path.
 */
using GalneRen.Generic.Enums;
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;

namespace GalneRen.Generic
{

    /// --------------------------------------------------------------------------------------------------------------------------
    /// Project	        : GalneRen
    /// Class	        : Generic.clsIO
    /// 
    /// <summary>
    /// Helper functions for importing, opening and saving various types of files.
    /// </summary>
    /// --------------------------------------------------------------------------------------------------------------------------
    public class clsIO
    {
        /// <summary>
        /// Reads one value from DataFiles\Payroll.ini in the folder that holds the executing
        /// assembly, so the result does not depend on the working directory used by the path
        /// helpers below. A new IniParser is built on every call, and any error from locating the
        /// file or reading the key reaches the caller unchanged, since the catch only rethrows.
        /// </summary>
        public static string GetINIFileString(string strSectionName, string strKeyName) 
        {
            string iString = "";
            string strWorkingFolder;
            IniParser IniHandler;

            try
            {
                strWorkingFolder = Assembly.GetExecutingAssembly().Location;
                strWorkingFolder = Path.GetDirectoryName(strWorkingFolder) + "\\DataFiles\\Payroll.ini";

                IniHandler = new IniParser(strWorkingFolder);
                iString = IniHandler.GetSetting(strSectionName, strKeyName);
            }
            catch (Exception)
            {
                throw;
            }

            return iString;
        }

        /// <summary>
        /// Writes vstrData to vstrDirectory + vstrFileName + '.' + the text clsEnumConversion gives
        /// for venmFileExtension, and refuses when that file is already there and vblnOverwrite is
        /// false. Returns false with a Critical message for an existing file, an unknown extension,
        /// a locked file or denied access. clsAudit.StoreSubmission calls this with overwrite on,
        /// so each stored submission replaces any earlier file of the same name.
        /// </summary>
        internal bool SaveTextFile(string vstrDirectory, 
                                   string vstrFileName, 
                                   FileExtension venmFileExtension, 
                                   string vstrData, 
                                   bool vblnOverwrite, 
                                   ref List<clsMessage> rlsMessage)
        {
            bool blnReturn = true;
            string strFileExtension = "";
            clsEnumConversion objEnumConversion = new clsEnumConversion();

            try
            {
                // The directory is passed both by value and by ref, so the checks read the
                // original text while the ref copy receives the leading-slash removal and the
                // trailing separator; the file name can then be appended directly.
                CheckSlashPositioning(vstrDirectory, ref vstrDirectory);

                // CheckAndCreateDirectory either returns true or throws after adding its own
                // message, so a directory that cannot be created ends in the catch blocks below.
                if (CheckAndCreateDirectory(vstrDirectory, ref rlsMessage))
                {
                    // The existence check looks at the same name and extension that the write uses.
                    if (objEnumConversion.GetFileExtensionFromEnum(venmFileExtension, ref strFileExtension) && FileExists(vstrDirectory + vstrFileName + @"." + strFileExtension) && (vblnOverwrite == false))
                    {
                        rlsMessage.Add(new clsMessage("File already exists and overwrite mode is off.", MessageType.Critical));
                        blnReturn = false;
                    }
                    else
                    {
                        // The conversion is repeated because the one in the condition above may
                        // have failed; an unknown extension makes that && chain stop early,
                        // skipping the existence test, and is reported here as invalid.
                        if (objEnumConversion.GetFileExtensionFromEnum(venmFileExtension, ref strFileExtension))
                        {
                            // File.WriteAllText creates the file or replaces its whole content;
                            // whether overwriting is allowed was already decided above.
                            File.WriteAllText(vstrDirectory + vstrFileName + @"."+ strFileExtension, vstrData);
                        }
                        else
                        {
                            rlsMessage.Add(new clsMessage("Invalid file extension.", MessageType.Critical));
                            blnReturn = false;
                        }
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (IOException IOex)
            {
                // Only an IOException whose message carries this text, raised when another process
                // holds the file, becomes a user message; every other IOException propagates.
                if (IOex.Message.Contains("The process cannot access the file"))
                {
                    rlsMessage.Add(new clsMessage("File is currently in use by another application. Please close the application and try again.", MessageType.Critical));
                    blnReturn = false;

                }
                else
                {
                    throw IOex;
                }
            }
            catch (Exception ex)
            {
                // UnauthorizedAccessException does not derive from IOException, so denied access
                // lands in this general catch and is recognised by its message text; any other
                // exception propagates.
                if (ex.Message.Contains("Access to the path"))
                {
                    rlsMessage.Add(new clsMessage("Unable to create file - Access is denied. Please check permissions and try again.", MessageType.Critical));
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
        /// Writes vstrData to vstrDirectory + vstrFileName with no extension added, so the caller
        /// supplies the full name. With vblnAppend true and the file present the data is added as a
        /// new line; otherwise the file is created or wholly replaced. Returns false with a
        /// Critical message for a locked file or denied access.
        /// </summary>
        public static bool SaveTextFile(string vstrDirectory,
                                  string vstrFileName,                                  
                                  string vstrData,
                                  bool vblnAppend,
                                  ref List<clsMessage> rlsMessage)
        {
            bool blnReturn = true;

            try
            {
                CheckSlashPositioning(vstrDirectory, ref vstrDirectory);

                if (CheckAndCreateDirectory(vstrDirectory, ref rlsMessage))
                {
                    if (FileExists(vstrDirectory + vstrFileName) && (vblnAppend))
                    {
                        string strExisting = File.ReadAllText(vstrDirectory + vstrFileName);
                        using (StreamWriter sw = System.IO.File.AppendText(vstrDirectory + vstrFileName))
                        {
                            // The whole file is read first only to see whether it ends in a
                            // newline. Example: existing 'a' with data 'b' gives 'a' + NewLine +
                            // 'b' + NewLine, while existing 'a\n' just gets 'b' + NewLine, so
                            // entries never run together on one line; an empty file gets no
                            // leading break.
                            sw.WriteLine((strExisting != "" && !strExisting.EndsWith("\n") ? Environment.NewLine : "") + vstrData);
                        }
                    }
                    else
                    {
                        // Reached when the file is missing or append is off, so vblnAppend false
                        // always discards any previous content.
                        File.WriteAllText(vstrDirectory + vstrFileName, vstrData);
                    }                     
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (IOException IOex)
            {
                if (IOex.Message.Contains("The process cannot access the file"))
                {
                    rlsMessage.Add(new clsMessage("File is currently in use by another application. Please close the application and try again.", MessageType.Critical));
                    blnReturn = false;

                }
                else
                {
                    throw IOex;
                }
            }
            catch (Exception ex)
            {
                if (ex.Message.Contains("Access to the path"))
                {
                    rlsMessage.Add(new clsMessage("Unable to create file - Access is denied. Please check permissions and try again.", MessageType.Critical));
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
        /// Writes each list element as its own line to vstrDirectory + vstrFileName + '.' + the
        /// converted extension, always replacing an existing file since there is no overwrite
        /// check. An unknown extension, a locked file or denied access gives false with a Critical
        /// message.
        /// </summary>
        public static bool SaveTextFile (string vstrDirectory, 
                                         string vstrFileName,                                    
                                         FileExtension venmFileExtension,
                                         List<string> vlsData,
                                         ref List<clsMessage> rlsMessage)
        {     
            bool blnReturn = true;
            string strFileExtension = "";
            clsEnumConversion objEnumConversion = new clsEnumConversion();

            try
            {
                CheckSlashPositioning(vstrDirectory, ref vstrDirectory);

                if (CheckAndCreateDirectory(vstrDirectory, ref rlsMessage))
                {
                    if (objEnumConversion.GetFileExtensionFromEnum(venmFileExtension, ref strFileExtension))
                    {
                        // WriteAllLines ends every line, the last included, with a line break; an
                        // empty list yields an empty file.
                        File.WriteAllLines(vstrDirectory + vstrFileName + @"."+ strFileExtension, vlsData.ToArray());                        
                    }
                    else
                    {
                        rlsMessage.Add(new clsMessage("Invalid file extension.", MessageType.Critical));
                        blnReturn = false;
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (IOException IOex)
            {
                if (IOex.Message.Contains("The process cannot access the file"))
                {
                    rlsMessage.Add(new clsMessage("File is currently in use by another application. Please close the application and try again.", MessageType.Critical));
                    blnReturn = false;

                }
                else
                {
                    throw IOex;
                }
            }
            catch (Exception ex)
            {
                if (ex.Message.Contains("Access to the path"))
                {
                    rlsMessage.Add(new clsMessage("Unable to create file - Access is denied. Please check permissions and try again.", MessageType.Critical));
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
        /// Creates vstrDirectory, with any missing parent folders, when it does not exist. It
        /// returns true whenever it returns: on failure it adds a Critical message that tells
        /// access-denied errors apart from others and then rethrows, so callers get both the
        /// message and the exception.
        /// </summary>
        public static bool CheckAndCreateDirectory(string vstrDirectory, ref List<clsMessage> rlsMessage)
        {
            bool blnReturn = true;

            try
            {
                if (!DirectoryExists(vstrDirectory))
                {
                    System.IO.Directory.CreateDirectory(vstrDirectory);
                }
            }
            catch (Exception ex)
            {
                if (ex.Message.Contains("Access to the path"))
                {
                    rlsMessage.Add(new clsMessage("Access is denied. Unable to create directory. Please check permissions and try again.", MessageType.Critical));
                }
                else
                {
                    rlsMessage.Add(new clsMessage("Exception has been thrown whilst creating the directory which did not exist, however, this was not an access to path error.", MessageType.Critical));
                }

                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Wraps Directory.Exists, which gives false rather than throwing for a null, empty or
        /// invalid path.
        /// </summary>
        public static bool DirectoryExists(string vstrDirectory) 
        {
            bool blnReturn = true;

            try
            {
                if (!System.IO.Directory.Exists(vstrDirectory))
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Builds the full name of an existing file with a suffix placed before its extension.
        /// Example: 'C:\Docs\pay.csv' with '_old' gives directory 'C:\Docs', normalised to
        /// 'C:\Docs\', and then 'C:\Docs\pay_old.csv'. A missing file returns false and leaves
        /// rstrNewFileName as it was.
        /// </summary>
        public static bool GetFileNameWithAddedSuffix(string vstrFilePathAndFileName,
                                                      string vstrSuffixToAppendToFileName,
                                                      ref string rstrNewFileName)
        {
            bool blnReturn = true;
            string strDirectory = "";
            string strFileName = "";
            string strFileNameExtension = "";

            try
            {
                if (!System.IO.File.Exists(vstrFilePathAndFileName))
                {
                    blnReturn = false;
                }
                else
                {
                    strDirectory = Path.GetDirectoryName(vstrFilePathAndFileName);

                    // CheckSlashPositioning returns false for an empty directory, as with a bare
                    // relative name like 'pay.csv'; then no new name is built although the method
                    // still returns true.
                    if (CheckSlashPositioning(strDirectory, ref strDirectory))
                    {
                        strFileName = Path.GetFileNameWithoutExtension(vstrFilePathAndFileName);
                        strFileNameExtension = Path.GetExtension(vstrFilePathAndFileName);


                        rstrNewFileName = strDirectory + strFileName + vstrSuffixToAppendToFileName + strFileNameExtension;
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
        /// Sets rstrFileName to the name and extension of an existing file, e.g. 'C:\Docs\pay.csv'
        /// gives 'pay.csv'; a missing file returns false. The directory is normalised only to
        /// decide whether to set the name, so a path with no directory part leaves rstrFileName
        /// unchanged.
        /// </summary>
        public static bool GetFileNameFromPath(string vstrFilePathAndFileName,
                                              ref string rstrFileName)
        {
            bool blnReturn = true;
            string strDirectory = "";

            try
            {
                if (!System.IO.File.Exists(vstrFilePathAndFileName))
                {
                    blnReturn = false;
                }
                else
                {
                    strDirectory = Path.GetDirectoryName(vstrFilePathAndFileName);

                    if (CheckSlashPositioning(strDirectory, ref strDirectory))
                    {
                        rstrFileName = Path.GetFileName(vstrFilePathAndFileName);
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
        /// Returns true only when the file exists and its extension is exactly '.xml'; both checks
        /// run, and either one failing gives false.
        /// </summary>
        public static bool IsValidXMlFile(string vstrFilePath)
        {
            bool blnReturn = true;

            try
            {
                //Check if file exists
                if (!FileExists(vstrFilePath))
                {
                    blnReturn = false;
                }

                //Check file extension
                if (!CheckFileExtension(vstrFilePath, ".xml"))
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Judges an image by extension alone, without opening or even finding the file: .jpg,
        /// .jpeg, .png, .gif and .tif pass in any letter case because the name is lower-cased
        /// first, while '.tiff' and other types give false. A null name throws.
        /// </summary>
        public static bool IsValidImageFile(string vstrFilename)
        {
            bool blnReturn = false;

            try
            {
                if (CheckFileExtension(vstrFilename.ToLower(), ".jpg"))
                {
                    blnReturn = true;
                }
                else if (CheckFileExtension(vstrFilename.ToLower(), ".jpeg"))
                {
                    blnReturn = true;
                }
                else if (CheckFileExtension(vstrFilename.ToLower(), ".png"))
                {
                    blnReturn = true;
                }
                else if (CheckFileExtension(vstrFilename.ToLower(), ".gif"))
                {
                    blnReturn = true;
                }
                else if (CheckFileExtension(vstrFilename.ToLower(), ".tif"))
                {
                    blnReturn = true;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Wraps File.Exists, which gives false for a missing file, a directory path, or a null or
        /// invalid path instead of throwing.
        /// </summary>
        public static bool FileExists(string vstrFilePath)
        {
            bool blnReturn = true;

            try
            {
                if (!System.IO.File.Exists(vstrFilePath))
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Compares Path.GetExtension, which includes the leading dot and takes only the last one,
        /// with vstrExtension by exact case-sensitive match. Example: 'a.tar.gz' yields '.gz', and
        /// a name without an extension yields '', which matches only an empty vstrExtension.
        /// </summary>
        public static bool CheckFileExtension(string vstrFilePath,
                                              string vstrExtension)
        {
            bool blnReturn = true;

            try
            {
                string strExt = System.IO.Path.GetExtension(vstrFilePath);

                if (strExt != vstrExtension)
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Normalises a folder path into rstrFilePath: the separator is a backslash if the path
        /// holds any, otherwise a forward slash; one leading separator is removed and a trailing
        /// one is added when missing. Example: 'C:\Data' gives 'C:\Data\' and '/tmp/out' gives
        /// 'tmp/out/'. Empty input returns false and leaves rstrFilePath untouched, and null
        /// throws.
        /// </summary>
        public static bool CheckSlashPositioning(string vstrFilePath, ref string rstrFilePath)
        {
            bool blnReturn = true;
            string strSlashType = "/";

            try
            {
                if (vstrFilePath != "")
                {
                    if (vstrFilePath.Contains(@"\"))
                    {
                        strSlashType = @"\";
                    }

                    // Tests read vstrFilePath, not rstrFilePath, so they always see the original
                    // text. Callers pass the same variable for both arguments, which matters: when
                    // no leading separator is removed, the trailing one is added to whatever
                    // rstrFilePath already held.
                    if (vstrFilePath[0].ToString() == strSlashType)
                    {
                        rstrFilePath = vstrFilePath.Substring(1);
                    }

                    if (vstrFilePath[vstrFilePath.Length - 1].ToString() != strSlashType)
                    {
                        rstrFilePath = rstrFilePath + strSlashType;
                    }

                    if (vstrFilePath.Contains("//"))
                    {
                        vstrFilePath = vstrFilePath.Replace("//", "/");
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        

        /// <summary>
        /// Removes apostrophes, both slashes, '@' and ':' so a value cannot add folder levels or a
        /// drive to a built path; other characters such as '*' and '?' are kept. Example:
        /// "O'Neil/Sons: Ltd" becomes 'ONeilSons Ltd'. A null value throws.
        /// </summary>
        public static string CleanStringForFileName(string vstr)
        {
            vstr = vstr.Replace("'", "");
            vstr = vstr.Replace("/", "");
            vstr = vstr.Replace("\\", "");
            vstr = vstr.Replace("@", "");            
            vstr = vstr.Replace(":", "");

            return vstr;
        }

        /// <summary>
        /// Empty text counts as valid. Otherwise every character must be a word character, hyphen,
        /// dot, square bracket or space; upper-casing first does not change the outcome since \w
        /// covers both cases. Example: 'Pay Run [1].csv' passes, while 'a/b' and 'x:y' fail.
        /// </summary>
        public static bool IsValidStringForFileName(string vstr)
        {
            bool blnReturn = true;

            if ((vstr.Length > 0))
            {
                blnReturn = System.Text.RegularExpressions.Regex.IsMatch(vstr.ToUpper(), @"^[\w\-.\[\] ]+$");
            }

            return blnReturn;
        }

        /// <summary>
        /// Forms the path from Environment.CurrentDirectory at the time of the call, joined with
        /// '/', so the result moves if the working directory changes; the folder is not created
        /// here. The getters below work the same way.
        /// </summary>
        public static string GetApplicationPDFPath()
        {
            string strPath = "";

            try
            {            
                strPath = Environment.CurrentDirectory + "/PDF";
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPath;
        }

        public static string ReturnApplicationXMLPath()
        {
            string strPath = "";

            try
            {                
                strPath = Environment.CurrentDirectory + "/XML";
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPath;
        }

        public static string GetApplicationPath()
        {
            string strPath = "";

            try
            {
                strPath = Environment.CurrentDirectory;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPath;
        }

        public static string GetApplicationDatafilesPath()
        {
            string strPath = "";

            try
            {
                strPath = Environment.CurrentDirectory + "/Datafiles";
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPath;
        }

        /// <summary>
        /// The report folder is joined with both '/' and '\', giving '&lt;cwd&gt;/Datafiles\rpt';
        /// Windows path APIs accept either separator.
        /// </summary>
        public static string GetApplicationReportPath()
        {
            string strPath = "";

            try
            {
                strPath = System.Environment.CurrentDirectory + @"/Datafiles\rpt";
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPath;
        }

        public static string GetApplicationCompanyImportPath()
        {
            string strPath = "";

            try
            {
                strPath = System.Environment.CurrentDirectory + "/Company Import";
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strPath;
        }
        
        /// <summary>
        /// Reads the whole file into memory in one call; a missing file or denied access throws to
        /// the caller.
        /// </summary>
        public static byte[] CovertFileToBytes(string strFilePath)
        {
            try
            {
                return File.ReadAllBytes(strFilePath);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Builds
        /// '&lt;vstrPath&gt;&lt;cwd&gt;/PDF/&lt;company&gt;/Invoices/Invoice_&lt;reference&gt;_&lt;company&gt;_&lt;invoice&gt;.pdf'
        /// into vstrPath and creates the Invoices folder on the way. vstrPath is appended to, not
        /// replaced, so its incoming text becomes a prefix. The method returns true whenever it
        /// returns; a folder that cannot be created throws from CheckAndCreateDirectory.
        /// </summary>
        public static bool BuildInvoiceReportPath(ref string vstrPath,
                                                  string vstrCompanyName, 
                                                  string vstrInvoiceNumber, 
                                                  string vstrAccountingReference,
                                                  ref List<clsMessage> rlsMessage)
        {
            bool blnReturn = true;
            string strReportPrefix = "Invoice";
            
           try
            {
                // Cleaning runs before any joining so that a slash or colon in a company name,
                // invoice number or reference cannot split the path. Example: company 'A/B Ltd'
                // becomes folder 'AB Ltd'.
                vstrCompanyName = clsIO.CleanStringForFileName(vstrCompanyName);
                vstrInvoiceNumber = clsIO.CleanStringForFileName(vstrInvoiceNumber);
                vstrAccountingReference = clsIO.CleanStringForFileName(vstrAccountingReference);

               //Build the initial path.
               vstrPath = vstrPath + clsIO.GetApplicationPDFPath();

                //Add Subdirectory.
                vstrPath = vstrPath + "/";
                vstrPath = vstrPath + vstrCompanyName + @"/Invoices/"; //Eg: C://Project/PDF/ABCTest/Invoices/

                // The folder is created before the file name is added, as CheckAndCreateDirectory
                // would otherwise treat the whole file path as a directory.
                if(CheckAndCreateDirectory(vstrPath, ref rlsMessage))
                {
                    //Add Report Specific File Name.
                    vstrPath = vstrPath + strReportPrefix + "_" + vstrAccountingReference + "_" + vstrCompanyName + "_" + vstrInvoiceNumber + ".pdf"; //Eg: C://Project/PDF/ABCTest/Invoices/Invoice_OLTest69888_VA1234_1234567891234568.pdf
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Adds the extension only when the name does not already end with it; the test is
        /// case-sensitive, so 'report' with '.pdf' gives 'report.pdf' but 'report.PDF' gives
        /// 'report.PDF.pdf'.
        /// </summary>
        public static String AppendFileExtension(string strFileName, 
                                                 string strFileExtension)
        {
            if (!strFileName.EndsWith(strFileExtension))
            {
                strFileName = strFileName + strFileExtension;
            }

            return strFileName;
        }

        /// <summary>
        /// Returns strPDFFileName untouched unless it is empty; only then is a default built.
        /// Bracketed parts such as [CompanyName] and [ReportName] stay in the text literally, and
        /// '1718' is fixed text. The P60 and Payslip defaults end without '.pdf', while the general
        /// default gets '.pdf' appended.
        /// </summary>
        public static string GetDefaultPDFFileFormat (string strPDFFileName, 
                                                      int vlngPKEmployee, 
                                                      int vlngPKCompany, 
                                                      string strEmployeeName,                                                  
                                                      string strStaffNo,                                                  
                                                      string strReportName)
        {
            string strReturnPDFFileName = "";
            
            try
            {
                // For 'Electronic P60' with employee name 'Jo' and key 12 the result is
                // 'Jo_12_1718_P60'; with no employee name the company key is used instead.
                if (strReportName == "Electronic P60" && strPDFFileName == "")
                {
                    if (strEmployeeName.Length > 0)
                    {
                        strPDFFileName = strEmployeeName + "_" + vlngPKEmployee + "_1718_P60";
                    }
                    else
                    {
                        strPDFFileName = "[CompanyName]_" + vlngPKCompany + "_1718_P60";
                    }
                }
                else if (strReportName == "Payslip" && strPDFFileName == "")
                {
                    if (strEmployeeName.Length > 0)
                    {
                        strPDFFileName = strEmployeeName + "_" + vlngPKEmployee + "_1718_[FrequencyCode][StartTaxPeriod]_[ReportName]";
                    }
                    else
                    {
                        strPDFFileName = "[CompanyName]_" + vlngPKCompany + "_1718_[FrequencyCode][StartTaxPeriod]_[ReportName]";
                    }
                }
                else if (strPDFFileName == "")
                {
                    if (strEmployeeName.Length > 0)
                    {
                        strReturnPDFFileName = strEmployeeName;
                    }

                    if (strStaffNo.Length > 0)
                    {
                        strReturnPDFFileName = strReturnPDFFileName + "_" + strStaffNo;
                    }

                    // strReturnPDFFileName only records whether a name or staff number was given;
                    // the staff number itself never reaches the result. Example: no name, staff
                    // 'S1' and employee key 5 give
                    // '[CompanyName]_[CompanyRef]_5__[FrequencyCode][StartTaxPeriod]_[ReportName].pdf',
                    // with an empty name between the underscores.
                    if (strReturnPDFFileName.Length > 0)
                    {
                        strPDFFileName = "[CompanyName]_[CompanyRef]_" + vlngPKEmployee + "_" +strEmployeeName + "_[FrequencyCode][StartTaxPeriod]_[ReportName]";
                    }
                    else if (vlngPKEmployee > 0)
                    {
                        // With neither name nor staff number, the employee key is used when
                        // positive, otherwise the company key.
                        strPDFFileName = "[CompanyName]_[CompanyRef]_" + vlngPKEmployee + "_[FrequencyCode][StartTaxPeriod]_[ReportName]";
                    }
                    else
                    {
                        strPDFFileName = "[CompanyName]_[CompanyRef]_" + vlngPKCompany + "_[FrequencyCode][StartTaxPeriod]_[ReportName]";
                    }

                    strPDFFileName = strPDFFileName + ".pdf";
                }
            }
            catch (Exception)
            {
                throw;
            }

            return strPDFFileName;
        }

        
    }
}
