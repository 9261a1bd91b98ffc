/*
 * Turns grid and table data into comma-separated text, converts such text into an Excel workbook,
 * and routes an FPS XML document to an importer chosen by its tax year. Each CSV writer builds its
 * whole output in memory and writes it with one File.WriteAllText call. A missing file name or
 * directory is reported as a Critical message in the caller's list rather than thrown.
 * ConvertCSVToXLSX splits its input on Environment.NewLine and commas, the same line ending and
 * delimiter the writers emit. The nested abstract class turns a list of objects into CSV rows by
 * reflection, and a subclass supplies the per-field validation.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using OfficeOpenXml;
using OfficeOpenXml.Table;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no fields, so each method works only from its parameters, its ref lists and the shared
    /// helper classes it calls.
    /// </summary>
    public class clsExport
    {
        /// <summary>
        /// Writes every column left after filtering, in collection order, with each header and
        /// value wrapped in double quotes. The filtering changes the caller's grid itself: columns
        /// whose header text starts with "lngPK" or "lngFK" are removed, and a leading "lng" is cut
        /// from the other headers. Returns false with one Critical message when the name is empty
        /// or the directory is missing; every exception is rethrown.
        /// </summary>
        public bool ExportToCSV(DataGridView vdgvControl, string vstrFullFileName, ref List<clsBLLMessage> lsBLLMessages)
        {
            //IMPORTANT : THE COLUMN NAMES MUST BE SET!

            bool blnSucessfull = true;
            string strLine = "";
            string strDirectoryName = "";
            StringBuilder sbLines = new StringBuilder();
            clsBLLMessage LBLLMessage = new clsBLLMessage();
            int intMaxLoopCount = 0;
            List<string> lstColumnNames = new List<string>();

            try
            {
                if (vstrFullFileName != "")
                {
                    strDirectoryName = Path.GetDirectoryName(vstrFullFileName);
                    if (Directory.Exists(strDirectoryName))
                    {
                        intMaxLoopCount = vdgvControl.Columns.Count;

                        // Names are collected here and removed after the loop, because removing
                        // inside it would shift the indexes being walked. For example, header
                        // "lngAmount" becomes "Amount", while "lngPKId" is queued for removal. The
                        // test reads HeaderText, but removal goes by Name.
                        for (int i = 0; i < vdgvControl.Columns.Count; i++)
                        {
                            if (vdgvControl.Columns[i].HeaderText.StartsWith("lngPK") || vdgvControl.Columns[i].HeaderText.StartsWith("lngFK"))
                            {
                                lstColumnNames.Add(vdgvControl.Columns[i].Name);
                            }
                            else
                            {
                                if (vdgvControl.Columns[i].HeaderText.StartsWith("lng"))
                                {
                                    vdgvControl.Columns[i].HeaderText = vdgvControl.Columns[i].HeaderText.Substring(3);
                                }
                            }
                        }

                        foreach (string colName in lstColumnNames)
                        {
                            vdgvControl.Columns.Remove(colName);
                        }

                        // After the removals the grid renumbers column indexes from zero, so the
                        // last index is Count - 1. With three columns left this is 2, and only the
                        // column with Index 2 gets no trailing comma.
                        intMaxLoopCount = vdgvControl.Columns.Count - 1;

                        foreach (DataGridViewColumn column in vdgvControl.Columns)
                        {
                            strLine = strLine + "\"" + column.HeaderText + "\"";
                            if (column.Index != intMaxLoopCount)
                            {
                                strLine = strLine + ",";
                            }
                        }
                        strLine = strLine + Environment.NewLine;
                        sbLines.Append(strLine);

                        strLine = "";
                        // Each grid row produces one output line. A null cell adds nothing between
                        // its commas, so it shows up as an empty field.
                        foreach (DataGridViewRow dr in vdgvControl.Rows)
                        {
                            strLine = "";
                            foreach (DataGridViewCell cell in dr.Cells)
                            {
                                // Only a real null is skipped here. A DBNull value passes this
                                // test, and its ToString gives an empty string, so it is written
                                // as "".
                                if (cell.Value != null)
                                    //put value to line
                                    strLine = strLine + "\"" + cell.Value.ToString() + "\"";

                                //check if it is last column than dnt add ','
                                if (cell.ColumnIndex != intMaxLoopCount)
                                    strLine = strLine + ",";
                            }
                            strLine = strLine + Environment.NewLine;
                            sbLines.Append(strLine);

                        }
                        // Any existing file at this path is replaced. With no encoding argument,
                        // the text is written as UTF-8 without a byte order mark.
                        File.WriteAllText(vstrFullFileName, sbLines.ToString());
                    }
                    else
                    {
                        // The message reports the full file name even though it is the directory
                        // that was checked.
                        blnSucessfull = false;
                        LBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                        LBLLMessage.MessageTitle = "File Error";
                        LBLLMessage.MessageDescription = "Directory '" + vstrFullFileName + "' does not exist!";
                        LBLLMessage.MessageLocation = "clsExport.ExportToCSV";
                        lsBLLMessages.Add(LBLLMessage);
                    }
                }
                else
                {
                    blnSucessfull = false;
                    LBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                    LBLLMessage.MessageTitle = "File Error";
                    LBLLMessage.MessageDescription = "No filename provided!";
                    LBLLMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(LBLLMessage);
                }
            }
            catch (IOException ioex)
            {
                blnSucessfull = false;
                throw ioex;
            }
            catch (Exception ex)
            {
                blnSucessfull = false;
                throw ex;
            }
            return blnSucessfull;
        }
        /// <summary>
        /// Writes only the visible columns, in on-screen order (DisplayIndex), and leaves the grid
        /// unchanged. The "colSelect" and "colView" columns are skipped. Dates at or before the
        /// shared default value become empty fields, and booleans become "YES" or "NO". An
        /// IOException becomes a Critical message and a false return; other exceptions are
        /// rethrown.
        /// </summary>
        public bool ExportDisplayedColumnsToCSV(DataGridView vdgvControl, string vstrFilePathAndName, ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnSucessfull = true;
            string strLine = "";
            string strDirectoryName = "";
            StringBuilder stbLines = new StringBuilder();
            clsBLLMessage LBLLMessage = new clsBLLMessage();
            int intMaxLoopCount = 0;
            int intCount = 0;
            List<string> lstColumnNames = new List<string>();

            try
            {
                if (vstrFilePathAndName != "")
                {
                    strDirectoryName = Path.GetDirectoryName(vstrFilePathAndName);
                    if (Directory.Exists(strDirectoryName))
                    {
                        // The query is lazy: Count(), the header loop and every row loop each
                        // evaluate it again. Visible columns with DisplayIndex 2, 0, 1 are written
                        // in the order 0, 1, 2.
                        IOrderedEnumerable<DataGridViewColumn> colSorted = vdgvControl.Columns.Cast<DataGridViewColumn>().
                            Where(c => c.Visible).OrderBy(c => c.DisplayIndex);
                        // This count includes "colSelect" and "colView" when they are visible.
                        // intCount also advances for those skipped columns, so the comma decision
                        // depends on position in the sorted visible list, not on how many fields
                        // have been written.
                        intMaxLoopCount = colSorted.Count() - 1;

                        foreach (DataGridViewColumn row in colSorted)
                        {
                            DataGridViewColumn column = row;
                            if (column.Name != "colSelect" && column.Name != "colView")
                            {

                                if (intCount != intMaxLoopCount)
                                {
                                    // Header texts are written without quotes, while the data
                                    // cells below are quoted.
                                    stbLines.Append(column.HeaderText + ",");
                                }
                                else
                                {
                                    stbLines.Append(column.HeaderText);
                                }
                            }
                            intCount++;
                        }

                        strLine = Environment.NewLine;
                        stbLines.Append(strLine);

                        strLine = "";
                        // For each row, intCount restarts at zero so the comma positions match the
                        // header line.
                        foreach (DataGridViewRow row in vdgvControl.Rows)
                        {
                            intCount = 0;
                            foreach (DataGridViewColumn COLUMN in colSorted)
                            {
                                DataGridViewColumn column = COLUMN;
                                if (column.Name != "colSelect" && column.Name != "colView")
                                {

                                    // Cells are looked up by column Name. A null value writes
                                    // nothing, but the comma rule below still applies, so the
                                    // field stays in place as an empty field.
                                    if (row.Cells[column.Name].Value != null)
                                    {
                                        if (column.ValueType == typeof(DateTime))
                                        {
                                            // Only dates after the shared default value are
                                            // printed, as a short date in the current culture. A
                                            // value equal to the default is written as "".
                                            if (Convert.ToDateTime(row.Cells[column.Name].Value) > GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                            {
                                                stbLines.Append("\"" + Convert.ToDateTime(row.Cells[column.Name].Value).ToShortDateString() + "\"");
                                            }
                                            else
                                            {
                                                {
                                                    stbLines.Append("\"\"");
                                                }
                                            }
                                        }
                                        else if (column.ValueType == typeof(bool))
                                        {
                                            // Convert.ToBoolean reads the cell value. A true value
                                            // is written as "YES" and any other value as "NO".
                                            if (Convert.ToBoolean(row.Cells[column.Name].Value))
                                            {
                                                stbLines.Append("\"YES\"");
                                            }
                                            else
                                            {
                                                stbLines.Append("\"NO\"");
                                            }
                                        }
                                        else
                                        {
                                            stbLines.Append("\"" + row.Cells[column.Name].Value.ToString() + "\"");
                                        }
                                    }
                                    if (intCount != intMaxLoopCount)
                                        stbLines.Append(",");
                                }
                                intCount++;
                            }
                            strLine = Environment.NewLine;
                            stbLines.Append(strLine);

                        }

                        // Encoding.UTF8 makes WriteAllText start the output with a UTF-8 byte
                        // order mark, unlike the grid overload above.
                        File.WriteAllText(vstrFilePathAndName, stbLines.ToString(), Encoding.UTF8);
                    }
                    else
                    {
                        blnSucessfull = false;
                        LBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                        LBLLMessage.MessageTitle = "File Error";
                        LBLLMessage.MessageDescription = "Directory '" + vstrFilePathAndName + "' does not exist!";
                        LBLLMessage.MessageLocation = "clsExport.ExportToCSV";
                        lsBLLMessages.Add(LBLLMessage);
                    }
                }
                else
                {
                    blnSucessfull = false;
                    LBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                    LBLLMessage.MessageTitle = "File Error";
                    LBLLMessage.MessageDescription = "No filename provided!";
                    LBLLMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(LBLLMessage);
                }
            }
            catch (IOException ioex)
            {
                blnSucessfull = false;
                LBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                LBLLMessage.MessageTitle = "File Error";
                LBLLMessage.MessageDescription = ioex.Message;
                LBLLMessage.MessageLocation = "";
                lsBLLMessages.Add(LBLLMessage);
            }
            catch (Exception ex)
            {
                blnSucessfull = false;
                throw ex;
            }
            return blnSucessfull;
        }
        /// <summary>
        /// Skips columns whose names start with "lngenm", "lngPK" or "lngFK", and builds the
        /// headers with ParseColumnHeaders. Values are not quoted. Instead, commas are removed from
        /// text and date values so they cannot split a field. A locked output file is reported as a
        /// message with a false return; other errors are rethrown.
        /// </summary>
        public bool ExportToCSV(DataTable vdtRecords, string vstrFullFileName, ref List<clsBLLMessage> lsBLLMessages)
        {
            //IMPORTANT : THE COLUMN NAMES MUST BE SET!

            bool blnSucessfull = true;
            string strLine = "";
            string strDirectoryName = "";
            StringBuilder sbLines = new StringBuilder();
            clsBLLMessage LBLLMessage = new clsBLLMessage();
            string strItem = "";

            try
            {
                strDirectoryName = Path.GetDirectoryName(vstrFullFileName);
                if (Directory.Exists(strDirectoryName))
                {
                    foreach (DataColumn dc in vdtRecords.Columns)
                    {
                        // This three-prefix filter appears again in the row loop. The two must
                        // stay identical, or the headers and data columns stop lining up.
                        if (!(dc.ColumnName.StartsWith("lngenm") || dc.ColumnName.StartsWith("lngPK") || dc.ColumnName.StartsWith("lngFK")))
                            strLine = strLine + ParseColumnHeaders(dc.ColumnName) + ",";
                    }
                    strLine = strLine + Environment.NewLine;
                    sbLines.Append(strLine);

                    foreach (DataRow dr in vdtRecords.Rows)
                    {
                        strLine = "";
                        foreach (DataColumn dc in vdtRecords.Columns)
                        {
                            if (!(dc.ColumnName.StartsWith("lngenm") || dc.ColumnName.StartsWith("lngPK") || dc.ColumnName.StartsWith("lngFK")))
                            {
                                if (dc.DataType == typeof(DateTime))
                                {
                                    // Convert.ToDateTime throws on a DBNull value, and that
                                    // exception reaches the general catch, where it is rethrown.
                                    if (Convert.ToDateTime(dr[dc]) <= GalneRen.Generic.Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                    {
                                        strItem = "";
                                    }
                                    else
                                    {
                                        // Commas are stripped because some cultures' short date
                                        // patterns could otherwise break the field into two.
                                        strItem = Convert.ToDateTime(dr[dc]).ToShortDateString().Replace(",", "");
                                    }
                                }

                                else if (dc.DataType == typeof(System.Boolean))

                                {
                                    string strRunningTotalHidden = dr[dc].ToString();
                                    // The comparison ignores case. A DBNull value gives an empty
                                    // string and is therefore written as "NO".
                                    if (dr[dc].ToString().ToLower() == "true")
                                    {
                                        strItem = "YES";
                                    }
                                    else
                                    {
                                        strItem = "NO";
                                    }

                                }
                                else
                                    strItem = dr[dc].ToString().Replace(",", "");

                                // Every kept field, including the last, is followed by a comma,
                                // just like the header line. A row with Name "Bob" and Amount 12
                                // becomes "Bob,12,".
                                strLine = strLine + strItem + ",";
                            }
                        }

                        strLine = strLine + Environment.NewLine;
                        sbLines.Append(strLine);
                    }


                    File.WriteAllText(vstrFullFileName, sbLines.ToString());
                }
                else
                {
                    LBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                    LBLLMessage.MessageTitle = "File Error";
                    LBLLMessage.MessageDescription = "Directory '" + vstrFullFileName + "' does not exist!";
                    LBLLMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(LBLLMessage);
                }
            }
            catch (IOException ioex)
            {
                // A locked file is recognised only by this message text, which the framework
                // reports when another process holds the file open. Any other IOException is
                // rethrown.
                if (ioex.Message.Contains("The process cannot access the file"))
                {
                    LBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                    LBLLMessage.MessageTitle = "File error.";
                    LBLLMessage.MessageDescription = "File is currently in use by another application. Please close the application and try again.";
                    LBLLMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(LBLLMessage);
                    blnSucessfull = false;
                }
                else
                {
                    blnSucessfull = false;
                    throw ioex;
                }

            }
            catch (Exception ex)
            {
                // The same message test is repeated for exceptions that are not IOException.
                if (ex.Message.Contains("The process cannot access the file"))
                {
                    LBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                    LBLLMessage.MessageTitle = "File error.";
                    LBLLMessage.MessageDescription = "File is currently in use by another application. Please close the application and try again.";
                    LBLLMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(LBLLMessage);
                    blnSucessfull = false;
                }
                else
                {
                    blnSucessfull = false;
                    throw ex;
                }
            }
            return blnSucessfull;
        }
        /// <summary>
        /// Makes sure the path ends with the directory separator, for example "C:\Out" becomes "C:\Out\".
        /// </summary>
        private string ParseDirectoryName(string strDirectory)
        {
            if (strDirectory.EndsWith(Path.DirectorySeparatorChar.ToString()))
            {
                return strDirectory;
            }
            else
            {
                return strDirectory + Path.DirectorySeparatorChar;
            }
        }
        /// <summary>
        /// Builds a header from a column name. If the name contains a space, the spaces are removed
        /// and the rest of the name is kept. Otherwise the first three characters are dropped.
        /// Either way, a leading "enm" is then cut. Examples: "dtmStartDate" becomes "StartDate",
        /// "Total Pay" becomes "TotalPay", and "intenmType" becomes "enmType" and then "Type". A
        /// name with no space and fewer than three characters makes Substring throw, and that
        /// exception is rethrown.
        /// </summary>
        private string ParseColumnHeaders(string strColumnName)
        {
            string strHeader = "";
            try
            {
                if (strColumnName.Contains(" "))
                {
                    strHeader = strColumnName.Replace(" ", "");
                }
                else
                {
                    strHeader = strColumnName.Substring(3);
                }
                if (strHeader.StartsWith("enm"))
                {
                    strHeader = strHeader.Substring(3);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strHeader;
        }
        /// <summary>
        /// Loads a comma-separated file into cell A1 of a single-sheet workbook, optionally sets a
        /// password, and saves it. If the target cannot be deleted first, the workbook is saved
        /// under a timestamped name instead, and rstrXLSXPath tells the caller where it went.
        /// Returns false only when no file exists at the final path after saving.
        /// </summary>
        public static bool ConvertCSVToXLSX(string vstrCSVPath, ref string rstrXLSXPath, string vstrPassword)
        {
            bool blnReturn = true;
            try
            {
                if (GalneRen.Generic.clsIO.FileExists(rstrXLSXPath))
                {
                    //check if file is accessible
                    try
                    {
                        // A failed delete is swallowed here, and the existence check that follows
                        // decides what happens next.
                        File.Delete(rstrXLSXPath);
                    }
                    catch (Exception) { }

                    if (GalneRen.Generic.clsIO.FileExists(rstrXLSXPath))
                    {
                        // Every ".xlsx" in the path is removed, not only the one at the end.
                        // "Pay.xlsx" then becomes "Pay_" plus the day-month-year and hour-minute
                        // plus ".xlsx". The "hh" format is the 12-hour clock, so an hour in the
                        // morning and the same hour in the afternoon produce the same name.
                        rstrXLSXPath = rstrXLSXPath.Replace(".xlsx", "");
                        rstrXLSXPath = rstrXLSXPath + "_" + DateTime.Now.ToString("dd-MM-yyyy_hh-mm") + ".xlsx";
                    }
                }

                FileInfo newFile = new FileInfo(rstrXLSXPath);
                FileInfo oTextDelimFile = new FileInfo(vstrCSVPath);
                ExcelPackage ExcelPkg = new ExcelPackage(newFile);
                ExcelTextFormat format = new ExcelTextFormat();
                // Convert.ToChar(",") yields the single comma character.
                format.Delimiter = Convert.ToChar(",");
                // Lines are split on the line ending the CSV writers above use.
                format.EOL = Environment.NewLine;

                ExcelPkg.Workbook.Properties.Author = "TALMEVIK Solutions Ltd";
                ExcelPkg.Workbook.Properties.Title = "Pay Spreadsheet";
                ExcelPkg.Workbook.Worksheets.Add("Pay Spreadsheet");

                // The new package holds only the sheet added just above, and this index addresses
                // that sheet.
                ExcelWorksheet worksheet = ExcelPkg.Workbook.Worksheets[1];
                worksheet.Name = "Pay Spreadsheet";
                // Passing false means the CSV's first line is loaded as an ordinary row rather
                // than as a table header. TableStyles.None applies no table styling.
                worksheet.Cells["A1"].LoadFromText(oTextDelimFile, format, TableStyles.None, false);
                // An empty password leaves the workbook unencrypted. Otherwise the password is set
                // before Save, so the file is written encrypted.
                if (vstrPassword != "")
                {
                    ExcelPkg.Encryption.Password = vstrPassword;
                }
                ExcelPkg.Save();

                if (!(GalneRen.Generic.clsIO.FileExists(rstrXLSXPath)))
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
        /// Finds the tax year first. If no RelatedTaxYear element is found, it adds a Warning and
        /// returns false without importing. Otherwise it hands the year to CallFPSByYear, whose
        /// result becomes this method's result. Exceptions from XML reading are rethrown.
        /// </summary>
        public bool ImportFPSByTaxYear(string vstrFilePathToXML, bool vblnUseFilenameAsCompanyName, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            //Calls the related class to handle the import of the FPS file and validation.
            bool blnSuccessfull = true;
            string strTaxYear = "";
            try
            {
                if (ReturnRelatedTaxYear(vstrFilePathToXML, ref strTaxYear, ref rlsMessage) == true)
                {
                    if (!CallFPSByYear(vstrFilePathToXML, strTaxYear, vblnUseFilenameAsCompanyName, ref rlsMessage))
                    {
                        blnSuccessfull = false;
                    }
                }
                else
                {
                    rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "File : " + vstrFilePathToXML, "FPS XML is in an invalid format", GalneRen.Generic.Enums.MessageType.Warning, ""));
                    blnSuccessfull = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnSuccessfull;
        }
        /// <summary>
        /// The two literal expressions evaluate to "16-17" and "17-18" (for example, "1718" gives
        /// "17", then "-", then "18"). Both importers are created before the year is checked. The
        /// ImportFPS results are not used, so true means only that the year matched one of the two.
        /// </summary>
        public bool CallFPSByYear(string vstrFilePathToXML, string vstrRelatedTaxYear, bool vblnUseFilenameAsCompanyName, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool blnSuccessfull = true;
            clsFPS1617 lcls_fps1617 = new clsFPS1617();
            clsFPS1718 lcls_fps1718 = new clsFPS1718();

            try
            {
                if (vstrRelatedTaxYear == "1617".Substring(0, 2) + "-" + "1617".Substring(2, 2))
                {
                    lcls_fps1617.ImportFPS(vstrFilePathToXML, vblnUseFilenameAsCompanyName, ref rlsMessage);
                }
                else if (vstrRelatedTaxYear == "1718".Substring(0, 2) + "-" + "1718".Substring(2, 2))
                {
                    lcls_fps1718.ImportFPS(vstrFilePathToXML, vblnUseFilenameAsCompanyName, ref rlsMessage);
                }
                else
                {
                    rlsMessage.Add(new GalneRen.Generic.clsMessage("Validation Warning", "File : " + vstrFilePathToXML, "FPS XML is for year " + vstrRelatedTaxYear, GalneRen.Generic.Enums.MessageType.Warning, ""));
                    blnSuccessfull = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnSuccessfull;
        }
        /// <summary>
        /// Streams the XML and stops at the first element named exactly "RelatedTaxYear". For
        /// example, &lt;RelatedTaxYear&gt;16-17&lt;/RelatedTaxYear&gt; gives "16-17". Returns false
        /// and leaves rstrRelatedTaxYear unchanged when no such element exists. A name with a
        /// namespace prefix does not match, because Name includes the prefix.
        /// </summary>
        public bool ReturnRelatedTaxYear(string vstrFilePathToXML, ref string rstrRelatedTaxYear, ref List<GalneRen.Generic.clsMessage> rlsMessage)
        {
            bool blnRelatedTaxYearFound = false;

            try
            {
                XmlTextReader reader = new XmlTextReader(vstrFilePathToXML);
                // DTDs are ignored and no resolver is set, so the reader fetches no external
                // resources while parsing.
                reader.DtdProcessing = DtdProcessing.Ignore;
                reader.XmlResolver = null;
                // MoveToContent stops on the root element, and the loop's first Read moves past
                // it. The root element itself is therefore never compared by name.
                reader.MoveToContent();

                while (reader.Read())
                {
                    if (reader.NodeType == XmlNodeType.Element)
                    {
                        //get file details first!
                        if (reader.Name == "RelatedTaxYear")
                        {
                            // The first Read moves to the element's text node, whose Value is the
                            // year. The second Read steps past that text.
                            reader.Read();
                            rstrRelatedTaxYear = reader.Value;
                            reader.Read();
                            blnRelatedTaxYearFound = true;
                            break;
                        }
                    }
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRelatedTaxYearFound;
        }

        /// <summary>
        /// A subclass provides ValidateField. BuildCSVFileFromList turns a typed list into CSV text
        /// and writes it into a company folder under the import path.
        /// </summary>
        public abstract class clsExportFilefromDataTable
        {
            public abstract bool ValidateField(string strFieldName, string strFieldValue, ref List<GalneRen.Generic.clsMessage> rlsMessage);
            /// <summary>
            /// Passes an empty file name to CreateCSVFile, in append mode. The result of
            /// CreateCSVFile is not used, so true is returned whenever no exception occurs.
            /// </summary>
            public bool BuildCSVFileFromList<T>(string vstrColumnHeaders, List<T> lstImport, string vstrCompanyName, ref List<GalneRen.Generic.clsMessage> rlsMessage)
            {
                bool blnSuccessful = true;
                string strData = "";
                string strPath = "";
                string strFileName = "";
                try
                {
                    BuildStringfromList(lstImport, ref strData, ref rlsMessage);
                    strPath = GalneRen.Generic.clsIO.GetApplicationCompanyImportPath() + "/" + vstrCompanyName;

                    CreateCSVFile(vstrColumnHeaders, strData, strPath, strFileName, vstrCompanyName, true, ref rlsMessage);
                }
                catch (Exception ex)
                {
                    throw ex;
                }

                return blnSuccessful;
            }
            /// <summary>
            /// Appends to rstrData rather than replacing it, one line per item. Each public
            /// property value is validated and then cleaned, and the values are joined with commas.
            /// Column order is the order GetProperties returns, and the header string given to
            /// CreateCSVFile has to match it. A null property value makes ToString throw, and that
            /// exception is rethrown. An item with A = 1 and B = "x" adds "1,x" and a line break,
            /// assuming cleaning leaves those values unchanged.
            /// </summary>
            public bool BuildStringfromList<T>(List<T> lstImport, ref string rstrData, ref List<GalneRen.Generic.clsMessage> rlsMessage)
            {
                bool blnSuccessful = true;
                bool blnFirstRow = true;
                string strLine = "";
                try
                {
                    //loop through the fields
                    foreach (T item in lstImport)
                    {
                        PropertyInfo[] props = item.GetType().GetProperties();
                        foreach (var prop in props)
                        {
                            strLine = prop.GetValue(item, null).ToString();
                            // Validation only adds entries to rlsMessage. Its return value is
                            // ignored, so a field that fails validation is still written.
                            ValidateField(prop.Name, strLine, ref rlsMessage);
                            strLine = GalneRen.Generic.clsStringStatic.CleanStringForCSV(strLine);
                            if (blnFirstRow)
                            {
                                rstrData = rstrData + strLine;
                                blnFirstRow = false;
                            }
                            else
                            {
                                rstrData = rstrData + "," + strLine;
                            }
                        }

                        // Resetting the flag makes the next item's first value start its line
                        // without a leading comma.
                        blnFirstRow = true;
                        rstrData = rstrData + Environment.NewLine;
                    }
                }
                catch (Exception ex)
                {
                    throw ex;
                }

                return blnSuccessful;

            }
            /// <summary>
            /// Writes the column headers only when the output does not already exist, or when
            /// appending is off. Saving is delegated to the shared helper, and its result is
            /// returned. It is virtual, so a subclass can replace how the file is written.
            /// </summary>
            public virtual bool CreateCSVFile(string vstrColumnHeaders, string vstrData, string vstrPath, string vstrFileName, string vstrCompanyName, bool vblnAppend, ref List<GalneRen.Generic.clsMessage> rlsMessage)
            {
                bool blnSuccessful = true;

                //1.add headers.
                //2.add data and append if requested
                //3.add company Name and file name.

                try
                {
                    if (vblnAppend)
                    {
                        // The existence check uses the same path and file name, joined with "/",
                        // that the save helper receives separately.
                        if (!(GalneRen.Generic.clsIO.FileExists(vstrPath + "/" + vstrFileName)))
                        {
                            vstrData = vstrColumnHeaders + Environment.NewLine + vstrData;
                        }
                        else
                        {
                            vstrData = vstrData.Replace("\r\n", "");
                        }
                    }
                    else
                    {
                        vstrData = vstrColumnHeaders + Environment.NewLine + vstrData;
                    }

                    blnSuccessful = GalneRen.Generic.clsIO.SaveTextFile(vstrPath, vstrFileName, vstrData, vblnAppend, ref rlsMessage);

                }
                catch (Exception ex)
                {
                    throw ex;
                }

                return blnSuccessful;
            }

        }
    }


}
