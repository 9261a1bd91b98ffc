/*
 * Writes grid or table contents to comma-separated text files and turns such a file into an Excel
 * workbook with the OfficeOpenXml (EPPlus) library. Each CSV method checks that the target's
 * directory exists, builds the whole text in a StringBuilder and writes it with a single
 * File.WriteAllText call, so nothing is written when a check fails. Problems found before writing
 * become Critical clsBLLMessage entries appended to the caller's list, while most exceptions are
 * rethrown. ExportToCSV for a grid alters the grid it is given, whereas
 * ExportDisplayedColumnsToCSV only reads it. ConvertCSVToXLSX splits lines at Environment.NewLine,
 * the same line end every export writes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data;
using System.IO;
using DraleRix.Generic;
using System.Windows.Forms;
using PdfSharp;
using PdfSharp.Drawing;
using OfficeOpenXml;
using System.Data.Odbc;
using System.Data.OleDb;

namespace OBROTOR
{
    public class clsExport
    {
        #region Public Methods

        /// <summary>
        /// Exports the grid after first dropping columns whose header starts with lngPK or lngFK
        /// and cutting a leading lng from other headers. Both changes are made on the passed grid,
        /// so afterwards the on-screen grid has lost those columns and shows the shortened headers.
        /// An empty file name or a missing directory gives false plus one message.
        /// </summary>
        public bool ExportToCSV(DataGridView vdgvControl, string vstrFullFileName, ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnReturnValue = true;
            // strPK holds one line at a time, first the header line and then each data row, before
            // that line is appended to sb.
            string strPK = "";
            string strDirectoryName = "";
            StringBuilder sb = new StringBuilder();
            // One message object serves both failure branches; at most one of them runs, so it is
            // added to the list at most once.
            clsBLLMessage objMessage = new clsBLLMessage();
            int intColumns =0;
            // Column names are gathered here and removed only after the header scan, because
            // removing them inside the index loop would shift the remaining columns and skip one.
            List<string> removeAbleColumns = new List<string>();

            try
            {
                // Only the empty string is caught here. A null name passes this test,
                // Path.GetDirectoryName returns null and Directory.Exists(null) is false, so a
                // null name ends in the directory message instead.
                if (vstrFullFileName != "")
                {
                    strDirectoryName = Path.GetDirectoryName(vstrFullFileName);

                    // A bare name such as out.csv has an empty directory part, which
                    // Directory.Exists rejects, so the caller must pass a full path.
                    if (Directory.Exists(strDirectoryName))
                    {
                        // Do a dirty check to see if any of the column headers start with either lngFK or lngPK.
                        for (int intColumnCount = 0; intColumnCount < vdgvControl.Columns.Count; intColumnCount++)
                        {                           
                            // For example, lngPKEmployee and lngFKDepartment are dropped, lngHours
                            // becomes Hours, and strName is left as it is.
                            if (vdgvControl.Columns[intColumnCount].HeaderText.StartsWith("lngPK") || vdgvControl.Columns[intColumnCount].HeaderText.StartsWith("lngFK"))
                            {
                                removeAbleColumns.Add(vdgvControl.Columns[intColumnCount].Name);
                            }
                            else
                            {
                                if (vdgvControl.Columns[intColumnCount].HeaderText.StartsWith("lng"))
                                {
                                    // remove the numeric leading identifier from the columns header
                                    vdgvControl.Columns[intColumnCount].HeaderText = vdgvControl.Columns[intColumnCount].HeaderText.Substring(3);
                                }
                            }                            
                        }
                        // remove the columns identified that we should not be showing
                        foreach (string colName in removeAbleColumns)
                        {
                            // Removing a column by name also removes its cells from every row, so
                            // the row loop below sees only the kept columns.
                            vdgvControl.Columns.Remove(colName);
                        }
                        // intColumns is the collection index of the last kept column, and a comma
                        // follows every field whose column index differs from it. With three kept
                        // columns it is 2, so indexes 0 and 1 get commas and index 2 ends the
                        // line.
                        intColumns = vdgvControl.Columns.Count - 1;
                        foreach (DataGridViewColumn dgvcHeader in vdgvControl.Columns)
                        {
                            // Header texts are wrapped in double quotes. Index is the column's
                            // position in the collection, not its display order.
                            strPK = strPK + "\"" + dgvcHeader.HeaderText + "\"";
                            if (dgvcHeader.Index != intColumns)
                            {
                                strPK = strPK + ",";
                            }                           
                        }
                        strPK += Environment.NewLine;
                        sb.Append(strPK);
                        strPK = "";

                        // Each row's cells are visited in column-collection order, which matches
                        // the header line.
                        foreach (DataGridViewRow dgvr in vdgvControl.Rows)
                        {
                            strPK = "";
                            foreach (DataGridViewCell dgvc in dgvr.Cells)
                            {
                                // A null cell adds no text, but its comma is still written, so the
                                // empty field keeps later values under the right header.
                                if (dgvc.Value != null)
                                {
                                    strPK = strPK + "\"" + dgvc.Value.ToString() + "\"";
                                }

                                if (dgvc.ColumnIndex != intColumns)
                                {
                                    strPK = strPK + ",";
                                }
                                
                            }
                            strPK += Environment.NewLine;
                            sb.Append(strPK);
                        }

                        // Write the string to a file.
                        File.WriteAllText(vstrFullFileName, sb.ToString());
                    }
                    else
                    {
                        // The message quotes the full file name rather than its directory part.
                        blnReturnValue = false;
                        objMessage.MessageType = clsEnum.enmMessageType.Critical;
                        objMessage.MessageTitle = "File Error";
                        objMessage.MessageDescription = "Directory '" + vstrFullFileName + "' does not exist!";
                        objMessage.MessageLocation = "clsExport.ExportToCSV";
                        lsBLLMessages.Add(objMessage);
                    }

                }
                else
                {
                    blnReturnValue = false;
                    objMessage.MessageType = clsEnum.enmMessageType.Critical;
                    objMessage.MessageTitle = "File Error";
                    objMessage.MessageDescription = "No filename provided!";
                    objMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(objMessage);
                }

            }
            catch (IOException ex)
            {
                // An IOException from File.WriteAllText, such as a file locked by another program,
                // is rethrown here rather than turned into a message.
                blnReturnValue = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Writes only visible columns, in the order the user sees them (DisplayIndex), and leaves
        /// out colSelect and colView. It formats dates and booleans for reading and does not change
        /// the grid itself. Unlike the other exports, an IOException becomes a message and a false
        /// result instead of being thrown.
        /// </summary>
        public bool ExportDisplayedColumnsToCSV(DataGridView vdgvControl, string vstrFilePathAndName, ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnReturnValue = true;
            string strPK = "";
            string strDirectoryName = "";
            StringBuilder sb = new StringBuilder();
            clsBLLMessage objMessage = new clsBLLMessage();

            // intColumnCount is the position within visibleCols. It also advances for skipped
            // columns, so it stays comparable with intColumns.
            int intColumnCount = 0;
            int intColumns = 0;

            try
            {
                if (vstrFilePathAndName != "")
                {
                    strDirectoryName = Path.GetDirectoryName(vstrFilePathAndName);

                    if (Directory.Exists(strDirectoryName))
                    {
                        // The query is deferred, so Count() and every foreach below run it again
                        // and re-sort the visible columns each time, once per row included.
                        var visibleCols = (from DataGridViewColumn c in vdgvControl.Columns where c.Visible == true orderby c.DisplayIndex select c);

                        // Skipped columns still take a position, so when a skipped column is in
                        // last place, the last written column is followed by a comma. For visible
                        // columns Name, Amount, colSelect, intColumns is 2 and the header comes
                        // out as Name,Amount, with a trailing comma.
                        intColumns = visibleCols.Count() - 1;
                        foreach (DataGridViewColumn dgvcHeader in visibleCols)
                        {
                            if (dgvcHeader.Name != "colSelect" && dgvcHeader.Name != "colView")
                            {
                                if (intColumnCount != intColumns)
                                {
                                    // Header texts are written without quotes, unlike the data
                                    // fields below.
                                    sb.Append(dgvcHeader.HeaderText + ",");
                                }
                                else
                                {
                                    sb.Append(dgvcHeader.HeaderText);
                                }
                            }
                            intColumnCount += 1;
                        }
                        strPK = Environment.NewLine;
                        sb.Append(strPK);
                        strPK = "";

                        foreach (DataGridViewRow dgvr in vdgvControl.Rows)
                        {
                            // The counter is reset for each row so that each row makes the same
                            // comma decisions as the header line.
                            intColumnCount = 0;

                            foreach (DataGridViewColumn dgvcHeader in visibleCols)
                            {
                                if (dgvcHeader.Name != "colSelect" && dgvcHeader.Name != "colView")
                                {
                                    // Cells are looked up by column Name, so each row's values
                                    // follow the display order chosen above. A null value leaves
                                    // the field empty but keeps its comma.
                                    if (dgvr.Cells[dgvcHeader.Name].Value != null)
                                    {
                                        // The column's declared ValueType picks the format, not
                                        // the runtime type of the value.
                                        if (dgvcHeader.ValueType == typeof(DateTime))
                                        {
                                            // Dates no later than the default date constant are
                                            // written as an empty quoted field. Later dates use
                                            // ToShortDateString, so their text follows the current
                                            // culture.
                                            if (Convert.ToDateTime(dgvr.Cells[dgvcHeader.Name].Value) > Constants.clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                                            {
                                                sb.Append("\"" + Convert.ToDateTime(dgvr.Cells[dgvcHeader.Name].Value).ToShortDateString() + "\"");
                                            }
                                            else
                                            {
                                                sb.Append("\"\"");
                                            }
                                        }
                                        else if (dgvcHeader.ValueType == typeof(Boolean))
                                        {
                                            // Convert.ToBoolean decides the output: a true value
                                            // gives YES in quotes and anything else gives NO.
                                            if (Convert.ToBoolean(dgvr.Cells[dgvcHeader.Name].Value) == true)
                                            {
                                                sb.Append("\"YES\"");
                                            }
                                            else
                                            {
                                                sb.Append("\"NO\"");
                                            }
                                        }
                                        else
                                        {
                                            // Every other type is written with ToString inside
                                            // double quotes.
                                            sb.Append("\"" + dgvr.Cells[dgvcHeader.Name].Value.ToString() + "\"");
                                        }
                                    }

                                    if (intColumnCount != intColumns)
                                    {
                                        sb.Append(",");
                                    }
                                }
                                intColumnCount += 1;
                            }
                            strPK = Environment.NewLine;
                            sb.Append(strPK);
                        }
                        // The file is written only after the whole text is built; a write failure
                        // here is caught as an IOException below.
                        File.WriteAllText(vstrFilePathAndName, sb.ToString());
                    }
                    else
                    {
                        blnReturnValue = false;
                        objMessage.MessageType = clsEnum.enmMessageType.Critical;
                        objMessage.MessageTitle = "File Error";
                        objMessage.MessageDescription = "Directory '" + vstrFilePathAndName + "' does not exist!";
                        objMessage.MessageLocation = "clsExport.ExportToCSV";
                        lsBLLMessages.Add(objMessage);
                    }
                }
                else
                {
                    blnReturnValue = false;
                    objMessage.MessageType = clsEnum.enmMessageType.Critical;
                    objMessage.MessageTitle = "File Error";
                    objMessage.MessageDescription = "No filename provided!";
                    objMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(objMessage);
                }

            }
            catch (IOException ex)
            {
                // File errors, for example a target held open elsewhere, are reported through the
                // message list with the exception text and an empty location, and the method
                // returns false. Other exceptions still propagate.
                blnReturnValue = false;
                objMessage.MessageType = clsEnum.enmMessageType.Critical;
                objMessage.MessageTitle = "File Error";
                objMessage.MessageDescription = ex.Message;
                objMessage.MessageLocation = "";
                lsBLLMessages.Add(objMessage);
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Exports a DataTable. Header names pass through ParseColumnHeaders, commas inside values
        /// are stripped rather than quoted, and every line, the header included, ends with a
        /// trailing comma. A locked target file becomes a message and a false result; other I/O
        /// errors are rethrown.
        /// </summary>
        public bool ExportToCSV(DataTable vdtRecords, string vstrFullFileName, ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnReturnValue = true;
            string strRow = "";
            string strDirectoryName = "";
            StringBuilder sb = new StringBuilder();
            clsBLLMessage objMessage = new clsBLLMessage();
            string strData = "";

            try
            {                
                strDirectoryName = Path.GetDirectoryName(vstrFullFileName);

                if (Directory.Exists(strDirectoryName))
                {
                    // Build up the header values.
                    foreach(DataColumn col in vdtRecords.Columns)
                    {   
                        // ParseColumnHeaders drops a three-character prefix and then a following
                        // enm, so lngenmStatus gives Status and strName gives Name. A column name
                        // shorter than three characters throws.
                        strRow = strRow + ParseColumnHeaders(col.ColumnName) + ",";
                    }

                    strRow += Environment.NewLine;
                    sb.Append(strRow);

                    foreach (DataRow row in vdtRecords.Rows)
                    {
                        strRow = "";
                        foreach (DataColumn cell in vdtRecords.Columns)
                        {
                            // row[cell].ToString() turns DBNull into an empty string. Commas are
                            // removed so that 1,250.00 becomes 1250.00 and the field count stays
                            // fixed.
                            strData = row[cell].ToString().Replace(",", "");

                            strRow = strRow + strData + ",";
                        }
                        strRow += Environment.NewLine;
                        sb.Append(strRow);
                    }
                    
                    File.WriteAllText(vstrFullFileName, sb.ToString());
                }
                else
                {                    
                    objMessage.MessageType = clsEnum.enmMessageType.Critical;
                    objMessage.MessageTitle = "File Error";
                    objMessage.MessageDescription = "Directory '" + vstrFullFileName + "' does not exist!";
                    objMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(objMessage);
                }

            }
            catch (IOException ex)
            {
                // A sharing violation, as when the CSV is open in another program, is recognised
                // by its message text and turned into a user-facing message with a false result.
                // Any other IOException is rethrown.
                if (ex.Message.Contains("The process cannot access the file"))
                {
                    objMessage.MessageType = clsEnum.enmMessageType.Critical;
                    objMessage.MessageTitle = "File error.";
                    objMessage.MessageDescription = "File is currently in use by another application. Please close the application and try again.";
                    objMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(objMessage);

                    blnReturnValue = false;
                }
                else
                {
                    blnReturnValue = false;
                    throw ex;
                }
            }
            catch (Exception ex)
            {
                // The same message-text check is applied to non-IO exceptions, so only that one
                // text becomes a message and everything else is rethrown.
                if (ex.Message.Contains("The process cannot access the file"))
                {
                    objMessage.MessageType = clsEnum.enmMessageType.Critical;
                    objMessage.MessageTitle = "File error.";
                    objMessage.MessageDescription = "File is currently in use by another application. Please close the application and try again.";
                    objMessage.MessageLocation = "clsExport.ExportToCSV";
                    lsBLLMessages.Add(objMessage);

                    blnReturnValue = false;
                }
                else
                {
                    blnReturnValue = false;
                    throw ex;
                }
            }

            return blnReturnValue;
        }
        #endregion

        #region Private Methods

        /// <summary>
        /// Adds a trailing backslash when the path lacks one: C:\Out gives C:\Out\, and C:\Out\ is
        /// returned unchanged.
        /// </summary>
        private string ParseDirectoryName(string strDirectory)
        {
            if (strDirectory.EndsWith("\\"))
            {
                return strDirectory;
            }
            else
            {
                return strDirectory + "\\";
            }
        }

        /// <summary>
        /// Strips the first three characters of a column name, then three more if what remains
        /// begins with enm. A name of exactly three characters yields an empty string, and a
        /// shorter one makes Substring throw ArgumentOutOfRangeException, which is rethrown.
        /// </summary>
        private string ParseColumnHeaders(string strColumnName)
        {
            string strReturnValue = "";

            try
            {
                strReturnValue = strColumnName.Substring(3);

                if (strReturnValue.StartsWith("enm"))
                {
                    strReturnValue = strReturnValue.Substring(3);
                }

            }
            catch (Exception Excep)
            {
                throw Excep;
            }

            return strReturnValue;
        }

        /// <summary>
        /// Loads the CSV at vstrCSVPath into the single worksheet of a new workbook at rstrXLSXPath
        /// and saves it, encrypting it when a password is given. rstrXLSXPath is passed by ref
        /// because it may be changed to a timestamped name, and the caller needs the name actually
        /// written. Returns false when no file exists at that path after saving.
        /// </summary>
        public static bool ConvertCSVToXLSX(string vstrCSVPath, ref string rstrXLSXPath, string vstrPassword)
        {
            bool blnReturnValue = true;
            FileInfo objNewFile = null,
                     objCSVFile = null;
            ExcelPackage objExcelPackage = null;
            ExcelWorksheet objExcelWorksheet = null;
            ExcelTextFormat objExcelTextFormat  = new ExcelTextFormat();

            try
            {
                //files need to be uniquely named
                if (clsIO.FileExists(rstrXLSXPath))
                {
                    // A failed delete, for example because the workbook is open, is ignored; the
                    // existence check that follows decides whether a new name is needed.
                    try
                    {
                        File.Delete(rstrXLSXPath);
                    }
                    catch (System.Exception) { }

                    if (clsIO.FileExists(rstrXLSXPath))
                    {
                        // Every .xlsx in the path is removed, and then a suffix is added: an
                        // underscore, day-month-year, an underscore, hour-minute, and .xlsx. hh is
                        // the 12-hour clock with no AM or PM marker.
                        rstrXLSXPath = rstrXLSXPath.Replace(".xlsx", "");
                        rstrXLSXPath = rstrXLSXPath + "_" + DateTime.Now.ToString("dd-MM-yyyy_hh-mm") + ".xlsx";
                    }
                }


                objNewFile = new FileInfo(rstrXLSXPath );
                objCSVFile = new FileInfo(vstrCSVPath);
                // The package is bound to the target FileInfo, so Save below writes to that path.
                objExcelPackage = new ExcelPackage(objNewFile);
                // The comma delimiter matches what all three exports in this class write.
                objExcelTextFormat.Delimiter = Convert.ToChar(",");
                // The line end is the Environment.NewLine written by the exports above.
                objExcelTextFormat.EOL = Environment.NewLine;

                //set author 
                objExcelPackage.Workbook.Properties.Author = "Sample Software Co";
                //set title
                objExcelPackage.Workbook.Properties.Title = "Pay Spreadsheet";
                //create worksheet
                objExcelPackage.Workbook.Worksheets.Add("Pay Spreadsheet");

                //gain reference to worksheet
                objExcelWorksheet = objExcelPackage.Workbook.Worksheets[1];

                //work sheet name
                objExcelWorksheet.Name = "Pay Spreadsheet";

                //open cvs file and insert into new worksheet
                objExcelWorksheet.Cells["A1"].LoadFromText(objCSVFile, objExcelTextFormat);

                //set password
                if (vstrPassword != "")
                {
                    // An empty password leaves the workbook unencrypted.
                    objExcelPackage.Encryption.Password = vstrPassword;
                }

                objExcelPackage.Save();

                // A file still missing after saving is reported as a false result rather than as
                // an exception.
                if (!clsIO.FileExists(rstrXLSXPath))
                {
                    blnReturnValue = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturnValue;
        }

        #endregion
    }
}
