/*
 * Builds local reports (Microsoft.Reporting.WinForms) from typed data tables and delivers them as
 * printed pages, a PDF file, a modal preview or an emailed PDF, and runs the auto enrolment letter
 * workflow on top of that. GetAutoEnrolmentLettersDue fetches the due letter rows for a selection
 * scope, and ProcessLettersDue filters them per company or employee, builds the PDF path and email
 * text, adds the threshold parameters from AddAELetterParameters and calls RunReport. RunReport
 * loads the numbered .rdl file, binds the table as dsReport, applies the parameters and dispatches
 * on the action, after which ProcessLettersDue protects and sends the PDF and marks the history
 * records. The render callbacks, the print page handler and Dispose share the stream list, page
 * index and export target held in instance fields, so those fields are set before Render and the
 * streams are closed when RunReport finishes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using GalneRen;
using Microsoft.Reporting.WinForms;
using System.IO;
using System.Data;
using BRASAVEL;
using System.Drawing.Printing;
using System.Drawing.Imaging;
using System.Drawing;
using GalneRen.Reports;
using GalneRen.Reports.Enums;
using GalneRen.Generic;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using System.Security.AccessControl;
using System.Security.Principal;
using System.Windows.Forms;
using System.Collections;
using GalneRen.Payroll;
using GalneRen.Generic.Enums;
using NORMEVEX.Email;
using BELDAVO;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Keeps per-report state in its fields (open streams, current page, export folder and file
    /// name), so an instance serves one report at a time, with RunReport disposing the streams at
    /// the end of each run.
    /// </summary>
    public class clsReport
    {
        #region Private Variables

        /// <summary>
        /// Zero-based index of the next page image to draw; it is reset to zero before printing and
        /// advanced by the PrintPage handler after each page, so it also decides when the last page
        /// has been reached.
        /// </summary>
        private int intCurrentPageIndex;
        /// <summary>
        /// Streams created by the render callbacks for the current report: one file per page for
        /// printing, or the export file for PDF. The print handler reads from them and Dispose
        /// closes them and sets the list back to null, so the list is only usable between a render
        /// and the next Dispose.
        /// </summary>
        private IList<Stream> ilsStreams;
        private int intPageCount;

        #endregion

        /// <summary>
        /// Printer chosen through the second constructor; when it is null, Print falls back to a
        /// new PrinterSettings object, which targets the system default printer.
        /// </summary>
        private PrinterSettings objPrinterSettings { get; set; }

        /// <summary>
        /// Folder that holds the report definitions; RunReport fills it before SetLocalReportPath
        /// reads it, so calling the path setter before RunReport has set it would produce a path
        /// that starts with a backslash.
        /// </summary>
        private string strApplicationDirectory = "";
        /// <summary>
        /// The export folder and file name (next field) are stored by ExportReport just before
        /// rendering because the CreatePDFStream callback has no other way to receive them; the two
        /// are joined with no separator, so the folder must end with a slash.
        /// </summary>
        private string strPDFExportDirectory = "";
        private string strFilename = "";

        /// <summary>
        /// Leaves the printer settings null, so any printing goes to the default printer.
        /// </summary>
        public clsReport()
        {
        }

        /// <summary>
        /// Stores the printer settings that Print uses instead of the default printer.
        /// </summary>
        public clsReport(PrinterSettings vobjPrinterSettings)
        {
            this.objPrinterSettings = vobjPrinterSettings;
        }

        #region Report
        /// <summary>
        /// Prepares a LocalReport only when the table has rows: it sets the report folder, loads
        /// the .rdl for the report ID, binds the table as the single data source using the table's
        /// own runtime type, and applies the parameters when a set is given. The result is true
        /// unless an exception escapes.
        /// </summary>
        public bool RunReport(DataTable vdtReport, Type vDataType, ReportID venmReportId, ReportAction venmAction, ref List<clsBLLMessage> lsBLLMessage, IEnumerable<ReportParameter> vReportParamaters = null)
        {
            bool blnReturn = true;
            // A new LocalReport is created for every call, so no definition, data source or
            // parameter carries over from an earlier report.
            LocalReport objrptLocal = new LocalReport();
            try
            {
                //If there are records return a report else and error
                if (vdtReport.Rows.Count > 0)
                {
                    //Application + Report Directory
                    strApplicationDirectory = GalneRen.Generic.clsIO.GetApplicationReportPath();

                    //Finds the report path for selected report
                    SetLocalReportPath(ref objrptLocal, venmReportId);
                    //Sets the selected report with its datasource
                    SetLocalReportDataSource(ref objrptLocal, vdtReport, vdtReport.GetType());

                    if (vReportParamaters != null)
                    {
                        SetLocalReportParameters(ref objrptLocal, vReportParamaters);
                    }
                }
                else
                {
                    // An empty table is reported as an error message rather than an exception, and
                    // the method still returns true, so callers have to look at the message list
                    // to see the failure.
                    lsBLLMessage.Add(new clsBLLMessage("No records generated for this report.", clsEnum.enmMessageType.Error));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                // Closes and drops any streams still held from an earlier render, whether or not
                // the build succeeded.
                this.Dispose();
            }
            return blnReturn;
        }

        /// <summary>
        /// Builds the report in a fixed order: the report folder first, because the path setter
        /// reads it, then the .rdl path, the data source converted to vDataType, any parameters,
        /// and finally the action that prints, exports, emails or previews it. Unlike the first
        /// overload, an empty table is not checked here. Exceptions are rethrown to the caller;
        /// otherwise the result is true.
        /// </summary>
        public bool RunReport(DataTable vdtReport, Type vDataType, ReportID venmReportId, ReportAction venmAction, string vstrExportPath, string vstrFileName, ref List<clsBLLMessage> lsBLLMessage, IEnumerable<ReportParameter> vReportParamaters = null)
        {
            bool blnReturn = true;
            LocalReport objrptLocal = new LocalReport();
            clsIO objIO = new clsIO();
            // Each setter works on the same LocalReport through ref, so the report the action step
            // receives carries the path, the data source and the parameters set here.
            try
            {
                //Application + Report Directory
                strApplicationDirectory = GalneRen.Generic.clsIO.GetApplicationReportPath();

                //Finds the report path for selected report
                 SetLocalReportPath(ref objrptLocal, venmReportId);
                //Sets the selected report with its datasource
                 SetLocalReportDataSource(ref objrptLocal, vdtReport, vDataType);

                if (vReportParamaters != null)
                {
                    // Parameters are applied only when a set is given; a report whose definition
                    // expects parameters then runs with whatever the definition supplies for them.
                    SetLocalReportParameters(ref objrptLocal, vReportParamaters);
                }
               
                //This method determines what needs to happen with the built report.
                DetermineReportActionAndExecute(objrptLocal, venmAction, ref lsBLLMessage, vstrExportPath, vstrFileName, vReportParamaters);
            }
            catch (Exception ex)
            {
                // The false assignment is overwritten by nothing, since the exception is rethrown
                // at once; the caller sees the exception, not a false result.
                blnReturn = false;
                throw ex;
            }
            finally
            {
                // Runs after the action completes: closing the streams here flushes and releases
                // the exported PDF before this method returns, which the password protection and
                // email steps in ProcessLettersDue rely on when they reopen the file.
                this.Dispose();
            }
            return blnReturn;
        }
      
        /// <summary>
        /// Executes the required report action based on the enumeration
        /// </summary>
        /// <param name="vrptLocal">LOCAL report</param>
        /// <param name="venmAction">Enumeration of the report action required.</param>
        private bool DetermineReportActionAndExecute(LocalReport vrptLocal, ReportAction venmAction, ref  List<clsBLLMessage> lsBLLMessage, string vstrExportPath = "", string vstrFilename = "", IEnumerable<ReportParameter> vReportParamaters = null)
        {
            bool blnReturn = true;
            try
            {
                // Chooses the output for the built report. The three email actions and Export take
                // the same path, a PDF written to vstrExportPath plus vstrFilename; sending any
                // email is left to the caller. The result is true whenever no exception is thrown,
                // including for the actions that produce nothing.
                switch (venmAction)
                {
                    //Action is EMAIL, create a PDF for the email
                    case ReportAction.Email:
                        EmailReport(vrptLocal, vstrExportPath, vstrFilename);
                        break;
                    //Action is EMAILEMPLOYEE, create a PDF for the email
                    case ReportAction.EmailEmployee:
                        EmailReport(vrptLocal, vstrExportPath, vstrFilename);
                        break;
                    //Action is EMAILCOMPANY, create a PDF for the email
                    case ReportAction.EmailCompany:
                        EmailReport(vrptLocal, vstrExportPath, vstrFilename);
                        break;
                    //Action is EXPORT, create a PDF and save to a specified path.
                    case ReportAction.Export:
                        ExportReport(vrptLocal, vstrExportPath, vstrFilename);
                        break;
                    // RTF, and Portal further down, are accepted but produce no output and raise
                    // no error.
                    case ReportAction.RTF:
                        break;
                    //Action is PRINT, print the selected report to the selected printer.
                    case ReportAction.Print:
                        PrintReport(vrptLocal);
                        break;
                    //Action is PRINTPREVIEW, display the selected report in the report viewer.
                    case ReportAction.PrintPreview:
                        // ShowDialog is modal, so this call blocks until the viewer is closed; the
                        // parameter set is also handed to the viewer's constructor.
                        frmReportViewer objfrmReportViewer = new frmReportViewer(vrptLocal, vReportParamaters);
                        objfrmReportViewer.ShowDialog();
                        break;
                    case ReportAction.Portal:
                        break;
                    // Any action value not listed, for example one cast from an unknown integer,
                    // stops the build with an exception.
                    default:
                        throw new Exception("Report Action not specified when building report");
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #region Setters

        /// <summary>
        /// Passes the whole parameter set to the report in one call; RunReport only calls this when
        /// the set is not null.
        /// </summary>
        private void SetLocalReportParameters(ref LocalReport rrptLocal, IEnumerable<Microsoft.Reporting.WinForms.ReportParameter> vReportParamaters)
        {
            try
            {
                rrptLocal.SetParameters(vReportParamaters);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Appends application path to deternmine report 
        /// </summary>
        /// <param name="rrptLocal">LOCAL report</param>
        /// <param name="venmReportId">Report ID number</param>
        private void SetLocalReportPath(ref LocalReport rrptLocal, ReportID venmReportId)
        {
            clsIO objIO = new clsIO();
            try
            {
               // Report definitions are named by the numeric value of the report ID, not by its
               // name: an ID whose value is 12 resolves to the report folder, a backslash and
               // 12.rdl.
               rrptLocal.ReportPath = strApplicationDirectory + "\\" + Convert.ToInt32(venmReportId).ToString() + ".rdl";
            }
            catch (Exception ex)
            {
                throw ex;
            }
        
        }
        /// <summary>
        /// Binds the datasource to the report
        /// </summary>
        /// <param name="rrptLocal">LOCAL report</param>
        /// <param name="vdtReport">Table with data in</param>
        /// <param name="vDataType">Datatype you want to convert report to</param>
        private void SetLocalReportDataSource(ref LocalReport rrptLocal, DataTable vdtReport, Type vDataType)
        {
            try
            {
                // The report definition must declare its dataset as dsReport for this binding to
                // match. Convert.ChangeType returns the table unchanged when it already is of
                // vDataType; since DataTable does not implement IConvertible, any other type makes
                // it throw InvalidCastException.
                ReportDataSource objrptDataSource = new ReportDataSource("dsReport", Convert.ChangeType(vdtReport, vDataType));

                // Clearing first means a LocalReport reused across calls never keeps a previous
                // table as a second data source.
                rrptLocal.DataSources.Clear();
                rrptLocal.DataSources.Add(objrptDataSource);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region Workers

        #region Print
        /// <summary>
        /// Sends the page images rendered by PrintReport to the printer. It needs ilsStreams filled
        /// and rewound first; when no printers are installed it returns without printing and
        /// without adding any message.
        /// </summary>
        private void Print()
        {
            // After Dispose the list is null, so calling this without a fresh render ends here
            // with an exception.
            if (ilsStreams == null || ilsStreams.Count == 0)
            {
                throw new Exception("No stream to print.");
            }

            PrintDocument objPrintDoc = new PrintDocument();

            if (PrinterSettings.InstalledPrinters.Count > 0)
            {
                PrinterSettings objPrinterSettings;

                // A printer given to the constructor takes precedence; otherwise a new
                // PrinterSettings object, which points at the default printer, is used.
                if (this.objPrinterSettings == null)
                {
                    objPrinterSettings = new PrinterSettings(); //set printer options...
                }
                else
                {
                    objPrinterSettings = this.objPrinterSettings;
                }

                objPrintDoc.PrinterSettings = objPrinterSettings;

                // IsValid is false when the named printer cannot be found, so a stored printer
                // name that no longer exists fails here with an exception instead of printing
                // nowhere.
                if (!objPrintDoc.PrinterSettings.IsValid)
                {
                    throw new Exception("Cannot find the default printer.");
                }

                // The handler draws each page; the index is reset right before Print so a reused
                // instance starts at the first page again. Print raises PrintPage repeatedly until
                // the handler reports that no pages remain.
                objPrintDoc.PrintPage += new PrintPageEventHandler(printDoc_PrintPage);
                intCurrentPageIndex = 0;
                objPrintDoc.Print();
            }
        }

        /// <summary>
        /// Draws one rendered page per call. The metafile is read from the stream at the current
        /// index, so the streams must already be positioned at zero, as PrintReport does.
        /// </summary>
        private void printDoc_PrintPage(object sender, PrintPageEventArgs e)
        {
            Metafile objPageImage = new Metafile(ilsStreams[intCurrentPageIndex]);

            // The graphics origin sits at the printable area, so the page rectangle is moved up
            // and left by the hard margins to line the image up with the paper edge: with a left
            // hard margin of 25 hundredths of an inch, Left becomes -25 and the image starts at
            // the edge of the sheet.
            Rectangle adjustedRect = new Rectangle(
            e.PageBounds.Left - Convert.ToInt32(e.PageSettings.HardMarginX),
            e.PageBounds.Top - Convert.ToInt32(e.PageSettings.HardMarginY),
            e.PageBounds.Width,
            e.PageBounds.Height);

            // Draw a white background for the report
            e.Graphics.FillRectangle(Brushes.White, adjustedRect);

            //Draw the page
            e.Graphics.DrawImage(objPageImage, adjustedRect);

            // With three page streams, the third call moves the index to 3, which equals the
            // count, so HasMorePages becomes false and printing stops.
            intCurrentPageIndex++;

            e.HasMorePages = (intCurrentPageIndex < ilsStreams.Count);


        }

        /// <summary>
        /// Renders the report as EMF page images on 8.5 by 11 inch pages with quarter-inch margins;
        /// the renderer calls CreateStream once per page, each call creating a file and adding it
        /// to ilsStreams. Rendering warnings are received but not examined.
        /// </summary>
        private void PrintReport(LocalReport vrptLocal)
        {
            // A fresh list replaces any earlier one so only this report's pages are printed;
            // Dispose in RunReport closes these page files afterwards.
            ilsStreams = new List<Stream>();
            Warning[] warnings;
            vrptLocal.Render("Image", "<DeviceInfo>" +
                "  <OutputFormat>EMF</OutputFormat>" +
                "  <PageWidth>8.5in</PageWidth>" +
                "  <PageHeight>11in</PageHeight>" +
                "  <MarginTop>0.25in</MarginTop>" +
                "  <MarginLeft>0.25in</MarginLeft>" +
                "  <MarginRight>0.25in</MarginRight>" +
                "  <MarginBottom>0.25in</MarginBottom>" +
                "</DeviceInfo>",
                CreateStream, out warnings);

            // Rendering leaves each stream positioned at its end; rewinding lets the Metafile in
            // the print handler read each page from the start.
            foreach (Stream stream in ilsStreams)
                stream.Position = 0;

            intCurrentPageIndex = 0;
            Print();
        }
        #endregion


        /// <summary>
        /// Writes the report as a PDF to the given folder and file name. The two values go into
        /// fields before Render because the CreatePDFStream callback reads them; the file stays
        /// open in ilsStreams until Dispose, which RunReport calls once the action returns.
        /// </summary>
        private void ExportReport(LocalReport vrptLocal, string vstrExportPath, string vstrFilename)
        {
            try
            {
                // A fresh list collects the single export stream, so the later Dispose closes
                // exactly the file written here.
                ilsStreams = new List<Stream>();
                //set the path for the PDF you want to create.
                strPDFExportDirectory = vstrExportPath;
                strFilename = vstrFilename;
                Warning[] warnings;
                vrptLocal.Render("PDF", "<DeviceInfo>" +
                    "  <OutputFormat>EMF</OutputFormat>" +
                    "  <PageWidth>8.5in</PageWidth>" +
                    "  <PageHeight>11in</PageHeight>" +
                    "  <MarginTop>0.25in</MarginTop>" +
                    "  <MarginLeft>0.25in</MarginLeft>" +
                    "  <MarginRight>0.25in</MarginRight>" +
                    "  <MarginBottom>0.25in</MarginBottom>" +
                    "</DeviceInfo>",
                    CreatePDFStream, out warnings);

                // Rewinds the export stream to its start, as the print path does with its page
                // streams.
                foreach (Stream stream in ilsStreams)
                    stream.Position = 0;

                intCurrentPageIndex = 0;
            }
            catch (LocalProcessingException localProcessingException)
            {

                throw localProcessingException;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Use this when going live with emails
        /// </summary>
        private void EmailReport(LocalReport vrptLocal, string vstrExportPath, string vstrFilename)
        {
            // Emailing reuses ExportReport unchanged: the PDF is written to the given folder, and
            // the sending is done by ProcessLettersDue after RunReport has returned.
            try
            {
                ExportReport(vrptLocal, vstrExportPath, vstrFilename);
            }
            catch(LocalProcessingException localProcessingException)
            {
                throw localProcessingException;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        private void PortalReport(ReportViewer vrptViewer)
        {
            
        }
        #endregion

            #region Streams and Data Instantiation

        /// <summary>
        /// Render callback for printing: each requested stream becomes a file named rpt plus the
        /// stream name and extension under a Datafiles folder relative to the current working
        /// directory. FileMode.Create overwrites a file left by an earlier run; the folder is not
        /// created here, so it must already exist.
        /// </summary>
        private Stream CreateStream(string strName, string strFileNameExtension, Encoding encoding, string strMimeType, bool blWillSeek)
            {
                Stream objStream = new FileStream("Datafiles\\rpt" + strName + "." + strFileNameExtension, FileMode.Create);
                ilsStreams.Add(objStream);
                return objStream;
            }

            /// <summary>
            /// Render callback for PDF export: creates the export folder when it does not exist,
            /// then opens the output file at folder plus file name, overwriting any file already
            /// there. Every stream the renderer asks for is opened at that same path.
            /// </summary>
            private Stream CreatePDFStream(string strName, string strFileNameExtension, Encoding encoding, string strMimeType, bool blWillSeek)
            {
                //create the directory if the one supplied doesn't exist
                if (!System.IO.Directory.Exists(@strPDFExportDirectory))
                {
                   System.IO.Directory.CreateDirectory(@strPDFExportDirectory);
                }


                // The folder and name are joined directly, so a folder without a trailing slash
                // would merge into the file name; the path builders in this class end the folder
                // with a slash.
                Stream objStream = new FileStream(@strPDFExportDirectory + strFilename, FileMode.Create);
                ilsStreams.Add(objStream);
                return objStream;
            }

        /// <summary>
        /// Closes every stream from the last render and sets the list to null; a second call finds
        /// null and returns without doing anything. Print throws if it is called after this without
        /// a new render.
        /// </summary>
        public void Dispose()
            {
                if (ilsStreams != null)
                {
                    foreach (Stream stream in ilsStreams)
                        stream.Close();
                    ilsStreams = null;
                }
            }
        #endregion

        #endregion

        #region Letters

        #region by employee

        /// <summary>
        /// Fetches one type of letter for the selected employees into a typed table and returns
        /// that table and its runtime type through the ref parameters, then builds a relative PDF
        /// path from the selected employee's record and that employee's company. A letter type
        /// outside the four cases leaves rdt and rdtType untouched and continues with true.
        /// </summary>
        private bool ProcessLettersByEmployee(clsSelectionGlobalReport vobjSelectionGlobalReport, AutoEnrolmentLetterType venmAutoEnrolmentLetterType, ref string rstrPDFDirectory, ref List<clsBLLMessage> rlsBLLMessage, ref DataTable rdt, ref Type rdtType)
        {
            bool blnReturn = true;
            string strSheetName = "";

            //tbl
            clsPensionFund objPensionFund = new clsPensionFund();
            clsCompany objCompany = new clsCompany();
            clsEmployee objEmployee = new clsEmployee();
            clsLUPayFrequency objPayFreq = new clsLUPayFrequency();

            dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            dstEmployee.tblEmployeeDataTable dtblEmployee = new dstEmployee.tblEmployeeDataTable();
            dstEmployee.tblEmployeeRow drEmployee;

            //vw
            dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable dtAEL = new dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable();
            dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable dtAEI = new dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable();
            dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable dtNEL = new dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable();
            dstxPostponementLetter.vwPostponementLetterDataTable dtPL = new dstxPostponementLetter.vwPostponementLetterDataTable();

            try
            {
                // Each case passes the comma-separated employee keys to the matching fetch; a
                // false result is treated as nothing to print and adds an error message.
                switch (venmAutoEnrolmentLetterType)
                {
                    case AutoEnrolmentLetterType.AutoEnrolmentLetter:
                        //Instantiate the BLL function and call the get letters procedure for the selected employees.
                        blnReturn = objPensionFund.GetAutoEnrolmentLetterByEmployee(vobjSelectionGlobalReport.strEmployeePKs, ref dtAEL);
                        if (blnReturn == true)
                        {
                            // Return the datatable and its type.
                            rdt = dtAEL;
                            rdtType = dtAEL.GetType();
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                        }
                        break;
                    case AutoEnrolmentLetterType.AutoEnrolmentInsert:
                        blnReturn = objPensionFund.GetAutoEnrolmentInsertByEmployee(vobjSelectionGlobalReport.strEmployeePKs, ref dtAEI);
                        if (blnReturn == true)
                        {
                            // Return the datatable and its type.
                            rdt = dtAEI;
                            rdtType = dtAEI.GetType();
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                        }
                        break;
                    case AutoEnrolmentLetterType.NonEnrolmentLetter:
                        blnReturn = objPensionFund.GetNonEnrolmentLetterByEmployee(vobjSelectionGlobalReport.strEmployeePKs, ref dtNEL);
                        if (blnReturn == true)
                        {
                            // Return the datatable and its type.
                            rdt = dtNEL;
                            rdtType = dtNEL.GetType();
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                        }
                        break;
                    case AutoEnrolmentLetterType.PostponementLetter:
                        blnReturn = objPensionFund.GetPostponementLetterByEmployee(vobjSelectionGlobalReport.strEmployeePKs, ref dtPL);
                        if (blnReturn == true)
                        {
                            // Return the datatable and its type.
                            rdt = dtPL;
                            rdtType = dtPL.GetType();
                        }
                        else
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                        }
                        break;
                }
                // The path is only built when the fetch succeeded; if the employee or company
                // lookup returns false, the method returns false without adding a message and
                // rstrPDFDirectory keeps its incoming value.
                if (blnReturn == true)
                {
                    blnReturn = objEmployee.GetEmployeeRow(vobjSelectionGlobalReport.intPKEmployee, ref dtblEmployee);
                    if (blnReturn == true)
                    {
                        // A true result from the lookup is taken to mean at least one row is
                        // present, and the first row is used.
                        drEmployee = (dstEmployee.tblEmployeeRow)dtblEmployee.Rows[0];
                        blnReturn = objCompany.GetCompanyRow(drEmployee.lngFKCompany, ref dtblCompany);
                        if (blnReturn == true)
                        {
                            drCompany = (dstCompany.tblCompanyRow)dtblCompany.Rows[0];
                            // Relative path: the company name without spaces as the folder, then
                            // the company name, the selection's company key (not the employee's
                            // lngFKCompany), the forenames without spaces, a hyphen, the surname
                            // as stored with spaces kept, and the report ID. For company 'A B',
                            // key 4, employee 'Jo Ann' 'Lee' and report ID R this gives
                            // AB/AB_4_JoAnn-Lee_R.pdf.
                            rstrPDFDirectory = drCompany.strCompanyName.Replace(" ", "") + "/" + drCompany.strCompanyName.Replace(" ", "") + "_" + vobjSelectionGlobalReport.intFKCompany + "_" + drEmployee.strForenames.Replace(" ", "") + "-" + drEmployee.strSurname + "_" + vobjSelectionGlobalReport.intReportID.ToString() + ".pdf";
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnReturn;
        }
        #endregion

        #region by company
        /// <summary>
        /// Joins the selected company keys into a comma-separated string stored back on the
        /// selection object, which is the form the by-company fetch takes. Keys 3, 8 and 15 become
        /// '3,8,15'; an empty array gives an empty string. The object is passed by ref, so the
        /// caller's object carries the new string.
        /// </summary>
        private void CreateCompanyPKString(ref clsSelectionGlobalAutoEnrolmentReport robjSelectionGlobalReport)
        {
            //Build the string of all companies selected.
            System.Text.StringBuilder objSB = new System.Text.StringBuilder();
            //Gets list of selected PKs
            for (int i = 0; i < robjSelectionGlobalReport.intCompanyPKs.Length; i++)
            {
                // The first key is written without a comma so the result has no leading separator.
                if (i == 0)
                {
                    objSB.Append(robjSelectionGlobalReport.intCompanyPKs[i].ToString());
                }
                else
                {
                    objSB.Append("," + robjSelectionGlobalReport.intCompanyPKs[i].ToString());
                }
            }
            //Stores all selected PKs together in one string.
            robjSelectionGlobalReport.strCompanyPKs = objSB.ToString();
        }

        /// <summary>
        /// Fills rdtAELetters with the letters still due for the chosen selection scope and returns
        /// true when the fetch reports success. A false fetch adds one 'Data Error' message; a
        /// selection type not handled by the switch fetches nothing and returns true with the table
        /// as passed in. rstrPDFDirectory is not touched here.
        /// </summary>
        public bool GetAutoEnrolmentLettersDue(clsSelectionGlobalAutoEnrolmentReport vobjSelectionGlobalReport, ref string rstrPDFDirectory, ref dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable rdtAELetters, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsBLLMessage objBLLMessage = new clsBLLMessage();
            clsPensionFund objPensionFund = new clsPensionFund();

            try
            {
                if (blnReturn == true)
                {
                    switch (vobjSelectionGlobalReport.enmGlobalSelectionType)
                    {
                        case GlobalSelectionType.All:
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequired(ref rdtAELetters);
                            break;
                        // Company and Selection scopes both send the comma-separated list built
                        // from intCompanyPKs; Section passes a single section key instead.
                        case GlobalSelectionType.Company:
                            //Convert the array into a CSV
                            CreateCompanyPKString(ref vobjSelectionGlobalReport);
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequiredByCompanies(vobjSelectionGlobalReport.strCompanyPKs, ref rdtAELetters);
                            break;
                        case GlobalSelectionType.Section:
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequiredBySection(vobjSelectionGlobalReport.lngFKSection, ref rdtAELetters);
                            break;
                        case GlobalSelectionType.Selection:
                            //Convert the array into a CSV
                            CreateCompanyPKString(ref vobjSelectionGlobalReport);
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequiredByCompanies(vobjSelectionGlobalReport.strCompanyPKs, ref rdtAELetters);
                            break;
                        case GlobalSelectionType.Processed:
                            // Processed scope works from auto enrolment history keys. The branch
                            // depends on the count of employee keys: more than one joins all
                            // history keys into a list such as '21,22,30' for a single batch
                            // fetch, otherwise only the first history key is used. An empty
                            // history array throws in either branch.
                            if (vobjSelectionGlobalReport.intEmployeePKs.Length > 1)
                            {
                                string strPKs = "";
                                System.Text.StringBuilder objSB = new System.Text.StringBuilder();

                                objSB.Append(vobjSelectionGlobalReport.intAutoEnrolHistoryPKs[0].ToString());

                                for (int i = 1; i < vobjSelectionGlobalReport.intAutoEnrolHistoryPKs.Length; i++)
                                {
                                    objSB.Append("," + vobjSelectionGlobalReport.intAutoEnrolHistoryPKs[i].ToString());
                                }

                                strPKs = objSB.ToString();

                                blnReturn = objPensionFund.GetAutoEnrolmentLetterByAutoEnrolHistoryPKs(strPKs, ref rdtAELetters);
                            }
                            else
                            {
                                blnReturn = objPensionFund.GetAutoEnrolmentLetterByAutoEnrolHistory(Convert.ToInt32(vobjSelectionGlobalReport.intAutoEnrolHistoryPKs[0]), ref rdtAELetters);
                            }
                            break;
                    }
                }
                //Error detected.
                if (blnReturn == false)
                {
                    // The message is built once after the switch, so at most one error message is
                    // added per call.
                    objBLLMessage.MessageTitle = "Data Error";
                    objBLLMessage.MessageDescription = "Error retrieving auto enrolment letters due.";
                    objBLLMessage.MessageLocation = "";
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                    rlsBLLMessage.Add(objBLLMessage);
                }
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

            /// <summary>
            /// Sets the folder and file name for a company's letters PDF. The folder is the
            /// application PDF path, the company name without spaces, AutoEnrolmentLetters and a
            /// folder named year-month-day from the current date, ending in a slash so the export
            /// callback can append the file name. If the company is not found both outputs keep
            /// their incoming values and the method still returns true.
            /// </summary>
            private bool SetCompanyPDFPath(int vintPKCompany, string strReportName, ref string rstrPath, ref string rstrFilename)
            {
                bool blnReturn = true;
                clsCompany objCompany = new clsCompany();

                dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
                clsIO objIO = new clsIO();
                try
                {
                    if (objCompany.GetCompanyRow(vintPKCompany, ref dtblCompany))
                    {
                        // Month and day are not zero-padded, so a single-digit month or day
                        // appears as one digit in the folder name; a run on a later day writes to
                        // a new folder.
                        rstrPath = clsIO.GetApplicationPDFPath() + "/" + dtblCompany[0].strCompanyName.Replace(" ", "") + "/AutoEnrolmentLetters/" + DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day + "/";
                        // File name: the company name without spaces, the company key and the
                        // report name, for example AB_4_R.pdf for company 'A B', key 4 and report
                        // name R.
                        rstrFilename = dtblCompany[0].strCompanyName.Replace(" ", "") + "_" + vintPKCompany.ToString() + "_" + strReportName + ".pdf";
                    }

                }
                catch (Exception ex)
                {
                    blnReturn = false;
                    throw ex;
                }
                return blnReturn;
            }

            /// <summary>
            /// Uses the same folder scheme as the company path, reached through the employee's
            /// company; the file name is surname and forenames without spaces, the employee key and
            /// the report name, for example Lee_JoAnn_17_R.pdf. If either lookup fails the outputs
            /// are left as passed in and the result is still true.
            /// </summary>
            private bool SetEmployeePDFPath(int vintPKEmployee, string strReportName, ref string rstrPath, ref string rstrFilename)
            {
                bool blnReturn = true;
                clsCompany objCompany = new clsCompany();
                dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
                clsEmployee objEmployee = new clsEmployee();
                dstEmployee.tblEmployeeDataTable dtblEmployee = new dstEmployee.tblEmployeeDataTable();
                clsIO objIO = new clsIO();
                try
                {
                    if (objEmployee.GetEmployeeRow(vintPKEmployee, ref dtblEmployee))
                    {
                        if (objCompany.GetCompanyRow(dtblEmployee[0].lngFKCompany, ref dtblCompany))
                        {
                            rstrPath = clsIO.GetApplicationPDFPath() + "/" + dtblCompany[0].strCompanyName.Replace(" ", "") + "/AutoEnrolmentLetters/" + DateTime.Now.Year + "-" + DateTime.Now.Month + "-" + DateTime.Now.Day + "/";
                            rstrFilename = dtblEmployee[0].strSurname.Replace(" ", "") + "_" + dtblEmployee[0].strForenames.Replace(" ", "") + "_" + vintPKEmployee + "_" + strReportName + ".pdf";
                        }
                    }

                }
                catch (Exception ex)
                {
                    blnReturn = false;
                    throw ex;
                }
                return blnReturn;
            }
        #endregion

            /// <summary>
            /// Replaces the parameter set with the five thresholds the letter report takes: the
            /// monthly, weekly and annual triggers and the weekly and monthly lower thresholds.
            /// PAYEX computes them for the tax year starting in the year of
            /// clsConstTaxYear.clsDates.dtmTaxYearStart, and each value is passed as its ToString
            /// text. Any earlier contents of rReportParamaters are discarded, and the result is
            /// true unless an exception occurs.
            /// </summary>
            public bool AddAELetterParameters(ref IEnumerable<ReportParameter> rReportParamaters)
            {
                bool blnReturn = true;
                ReportParameter rpTriggerMonthly, rpTriggerWeekly, rpTriggerAnnual, rpLowerThresholdWeekly, rpLowerThresholdMonthly;
                PAYEX objPAYE = new PAYEX();

                try
                {
                    //Calculate the auto enrolment thresholds for the tax year.
                    objPAYE.PIN = "PAYE-PIN-PLACEHOLDER";
                    // PAYEX takes the year in which the tax year starts.
                    objPAYE.TaxYear = (short)clsConstTaxYear.clsDates.dtmTaxYearStart.Year;
                    objPAYE.PAYErr = 32767;
                    // The threshold properties are read only after Pension() has run with the year
                    // set above.
                    objPAYE.Pension();

                    // Names such as lngTriggerMonthly are what the report definition binds to, so
                    // renaming one side without the other breaks the link.
                    rpTriggerMonthly = new ReportParameter("lngTriggerMonthly", objPAYE.WorkplacePensionAutoEnroleTriggerMonthly.ToString());
                    rpTriggerWeekly = new ReportParameter("lngTriggerWeekly", objPAYE.WorkplacePensionAutoEnroleTriggerWeekly.ToString());
                    rpTriggerAnnual = new ReportParameter("lngTriggerAnnual", objPAYE.WorkplacePensionAutoEnroleTriggerAnnually.ToString());
                    rpLowerThresholdWeekly = new ReportParameter("lngLowerThresholdWeekly", objPAYE.WorkplacePensionQualEarnLETWeekly.ToString());
                    rpLowerThresholdMonthly = new ReportParameter("lngLowerThresholdMonthly", objPAYE.WorkplacePensionQualEarnLETMonthly.ToString());

                    // The array is assigned through ref, so the caller's variable, null beforehand
                    // in ProcessLettersDue, now holds these five parameters.
                    rReportParamaters = new ReportParameter[] { rpTriggerMonthly, rpTriggerWeekly, rpTriggerAnnual, rpLowerThresholdWeekly, rpLowerThresholdMonthly };
                }
                catch (Exception ex)
                {
                    throw ex;
                }
                return blnReturn;
            }

            /// <summary>
            /// Appends the default company email text to strEmployerEmailBody: a greeting to the
            /// payroll contact, a fixed explanation with a link, and a signature with the bureau's
            /// name. A missing contact adds a warning naming the company in place of the greeting;
            /// the rest of the body is still produced.
            /// </summary>
            private void SetDefaultCompanyEmail(dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow drAELettersFiltered, ref string strEmployerEmailBody, ref List<clsBLLMessage> rlsBLLMessage)
            {
                clsBLLMessage objBLLMessage = new clsBLLMessage();

                // The contact surname is trimmed, so a surname of only spaces counts as missing
                // and gets the warning rather than a greeting.
                if (drAELettersFiltered.strPayrollContactSurname.Trim().Length > 0)
                {
                    strEmployerEmailBody = strEmployerEmailBody + "Dear " + drAELettersFiltered.strPayrollContactForenames + " " + drAELettersFiltered.strPayrollContactSurname + "<br /><br />";
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageTitle = "Payroll Contact Missing";
                    objBLLMessage.MessageDescription = "A payroll contact has not been set up. A recipient name will not be added to the email!";
                    objBLLMessage.MessageLocation = "Company: " + drAELettersFiltered.strCompanyName;
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLMessage.Add(objBLLMessage);
                }

                strEmployerEmailBody = strEmployerEmailBody + "Your payroll has been processed for the current pay period, in which there has been Auto Enrolment activity." +
                                "<br /><br />" +
                                "Please find attached letters for all employees where there has been activity. Please ensure that these letters are distributed to your employees in a timely fashion." +
                                "<br /><br />" +
                                "For further information on Auto Enrolment and your duties as an employer please visit <a href='http://www.themirarex.gov.uk/en/employers'>The MiraRex website</a>" +
                                "<br /><br />";

                // The signatory is added only when both bureau names are non-empty. Otherwise the
                // body ends after the MiraRex paragraph.
                if (drAELettersFiltered.strBureauForename.Length > 0 && drAELettersFiltered.strBureauSurname.Length > 0)
                {
                    strEmployerEmailBody = strEmployerEmailBody + "Yours sincerely,<br />" + drAELettersFiltered.strBureauForename + " " + drAELettersFiltered.strBureauSurname;
                }
                else
                {
                    objBLLMessage = new clsBLLMessage();
                    objBLLMessage.MessageTitle = "Bureau Details Missing";
                    objBLLMessage.MessageDescription = "A bureau has not been assigned to this company. No signatory will be added to the email!";
                    objBLLMessage.MessageLocation = "Company: " + drAELettersFiltered.strCompanyName;
                    objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                    rlsBLLMessage.Add(objBLLMessage);
                }
            }

            /// <summary>
            /// Produces auto enrolment letters from rows already fetched into vdtAELetters and acts
            /// on them. For EmailCompany and EmailEmployee, vintPK is a company or an employee key:
            /// matching rows are filtered out, the contacts are checked, subject and body come from
            /// a stored template or a default text, and a PDF is exported, optionally
            /// password-protected and sent, after which the history rows are marked as emailed.
            /// Print and PrintPreview run the whole table as one report. Any other action does
            /// nothing and returns true.
            /// </summary>
            public bool ProcessLettersDue(int vintPK, clsSelectionGlobalReport vobjSelectionGlobalReport, dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable vdtAELetters, ReportAction venmReportAction, ref List<clsBLLMessage> rlsBLLMessage)
            {
                bool blnReturn = true;
                string strPDFDirectory = "";
                string strPDFFilename = "";

                clsBLLMessage objBLLMessage = new clsBLLMessage();
                clsEmail objEmail = new clsEmail();
                clsEmailMessage objEmailMessage = new clsEmailMessage();
                string strSubject = "";
                string strBody = "";

                dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtAEL = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();
                DataTable dt;
                Type dtType;

                IEnumerable<ReportParameter> reportParams = null;

                dstEmployee.tblEmployeeDataTable dtblEmployee = new dstEmployee.tblEmployeeDataTable();
                dstEmployee.tblEmployeeRow drEmployee;
                clsEmployee objEmployee = new clsEmployee();
                dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
                dstCompany.tblCompanyRow drCompany;
                clsCompany objCompany = new clsCompany();
                string strPDFPassword = "";

                try
                {
                    //Email an Employee.
                    if (venmReportAction == ReportAction.EmailEmployee)
                    {
                        // vintPK is read as an employee key only for EmailEmployee; every other
                        // action, including Print, treats it as a company key when building the
                        // PDF path, though printing and previewing do not use that path.
                        SetEmployeePDFPath(vintPK, vobjSelectionGlobalReport.intReportID.ToString(), ref strPDFDirectory, ref strPDFFilename);
                    }
                    else
                    {
                        SetCompanyPDFPath(vintPK, vobjSelectionGlobalReport.intReportID.ToString(), ref strPDFDirectory, ref strPDFFilename);
                    }

                    // dtAEL is created as the same typed table class as the incoming table, so
                    // SetLocalReportDataSource can pass either table through Convert.ChangeType
                    // unchanged.
                    dtType = vdtAELetters.GetType();

                    //Email the Company.
                    if (venmReportAction == ReportAction.EmailCompany)
                    {
                        // Keeps only this company's rows. CopyToDataTable throws on an empty
                        // sequence, so Any() is checked first and an empty clone with the same
                        // columns is used instead.
                        EnumerableRowCollection<dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow> drsCompany = vdtAELetters.Where(l => l.lngPKCompany == vintPK);
                        DataTable dtFiltered = drsCompany.Any() ? drsCompany.CopyToDataTable() : vdtAELetters.Clone();
                        if (dtFiltered.Rows.Count > 0)
                        {
                            // Merging into the typed dtAEL gives typed row access (dtAEL[0]) for
                            // the checks below; the untyped copy is then emptied.
                            dtAEL.Merge(dtFiltered);
                            dt = dtAEL;
                            dtFiltered.Clear();

                            //check primary contact and auto enrolment contact is set
                            if (Convert.ToInt32(dtAEL[0].lngPKContactPrimary) == 0 || dtAEL[0].strAutoEnrolmentContactSurname == "")
                            {
                                // Both the primary contact key, where 0 means none, and the auto
                                // enrolment contact surname come from the first filtered row; if
                                // either is missing a warning is added and no PDF or email is
                                // produced for this company, while the method still returns true.
                                objBLLMessage = new clsBLLMessage();
                                objBLLMessage.MessageTitle = "Report Failed";
                                objBLLMessage.MessageDescription = "Letter cannot be generated as a Primary Contact and Auto Enrolment Contact must be provided.";
                                objBLLMessage.MessageLocation = "Company: " + dtAEL[0].strCompanyName.ToString();
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                rlsBLLMessage.Add(objBLLMessage);
                            }
                            else
                            {
                                // Default subject; the template lookup below receives subject and
                                // body by ref, and a body still empty afterwards selects the
                                // built-in default text.
                                strSubject = "Workplace Pensions";

                                objEmailMessage.GetEmailMessageByFeatureAndRecipient(GalneRen.Payroll.Enums.Recipient.Company, GalneRen.Payroll.Enums.EmailFunction.AELetters, vintPK, ref strSubject, ref strBody);

                                if (strBody == "")
                                {
                                    SetDefaultCompanyEmail(dtAEL[0], ref strBody, ref rlsBLLMessage);
                                }
                                else
                                {
                                    // With a stored template, the placeholders are filled from a
                                    // selection built from the first filtered row; the first
                                    // argument to ProcessEmailPlaceholders is true here and false
                                    // in the employee branch.
                                    clsSelectionEmailReport objSelectionReport = new clsSelectionEmailReport();

                                    objSelectionReport.intFKCompany = dtAEL[0].lngPKCompany;
                                    objSelectionReport.intPKEmployee = dtAEL[0].lngPKEmployee;
                                    objSelectionReport.intReportID = ReportID.AutoEnrolmentLetter;
                                    objSelectionReport.strReportName = "Auto Enrolment Letter";
                                    objSelectionReport.strUserDisplayName = clsGlobal.strCurrentUserDisplayName;

                                    objEmail.ProcessEmailPlaceholders(true, objSelectionReport, ref strSubject, ref strBody);
                                }

                                // Threshold parameters are added just before the run; RunReport
                                // exports the PDF and, through its Dispose, closes the file before
                                // returning.
                                AddAELetterParameters(ref reportParams);
                                blnReturn = RunReport(dt, dtType, ReportID.AutoEnrolmentLetter, venmReportAction, strPDFDirectory, strPDFFilename, ref rlsBLLMessage, reportParams);

                                if (blnReturn)
                                {
                                    // The PDF password is the company's strEmailPassword; if the
                                    // company lookup fails the password stays empty and the file
                                    // is left unprotected.
                                    if (objCompany.GetCompanyRow(vintPK, ref dtblCompany))
                                    {
                                        drCompany = dtblCompany[0];
                                        strPDFPassword = drCompany.strEmailPassword;
                                    }

                                    if (strPDFPassword != "")
                                    {
                                        blnReturn = objEmail.PasswordProtectPDF(strPDFDirectory + strPDFFilename, strPDFPassword);
                                    }

                                    // The && means the email is sent only when password protection
                                    // succeeded or was skipped; on a protection failure there is
                                    // no send, no success message and no status change.
                                    blnReturn = blnReturn && objEmail.SendEmailToCompanyContact(vintPK, strSubject, strBody, ref rlsBLLMessage, strPDFDirectory + strPDFFilename);
                                    if (blnReturn)
                                    {
                                        // After the success message every filtered row's history
                                        // record is set to Emailed through the table overload.
                                        objBLLMessage = new clsBLLMessage();
                                        objBLLMessage.MessageTitle = "Email Success";
                                        objBLLMessage.MessageDescription = "Letter emailed successfully to company contact.";
                                        objBLLMessage.MessageLocation = "Company: " + dtAEL[0].strCompanyName;
                                        objBLLMessage.MessageType = clsEnum.enmMessageType.Information;
                                        rlsBLLMessage.Add(objBLLMessage);

                                        //processing successful, update the pension fund history information
                                        SetLetterToSuccessfullyProcess(dtAEL, ReportAction.EmailCompany, ref rlsBLLMessage);
                                    }
                                }
                            }

                            // dt is the local dtAEL here, so clearing it leaves the caller's
                            // vdtAELetters as it was.
                            dt.Clear();
                        }
                        else
                        {
                            // Reached when no row in vdtAELetters carries this company key; the
                            // error is added and the method returns true.
                            objBLLMessage = new clsBLLMessage();
                            objBLLMessage.MessageTitle = "Report Failed";
                            objBLLMessage.MessageDescription = "No rows returned when filtering by company.";
                            objBLLMessage.MessageLocation = "";
                            objBLLMessage.MessageType = clsEnum.enmMessageType.Error;
                            rlsBLLMessage.Add(objBLLMessage);
                        }
                    }
                    //Email an Employee.
                    else if (venmReportAction == ReportAction.EmailEmployee)
                    {
                        //Filter by the PK of the selected employee.
                        EnumerableRowCollection<dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow> drsEmployee = vdtAELetters.Where(l => l.lngPKEmployee == vintPK);
                        // Filters by employee key the same way as the company branch does by
                        // company; unlike that branch, no message is added when the employee has
                        // no rows.
                        DataTable dtFiltered = drsEmployee.Any() ? drsEmployee.CopyToDataTable() : vdtAELetters.Clone();
                        if (dtFiltered.Rows.Count > 0)
                        {
                            dtAEL.Merge(dtFiltered);
                            dt = dtAEL;
                            dtFiltered.Clear();

                            //check primary contact and auto enrolment contact is set
                            if (Convert.ToInt32(dtAEL[0].lngPKContactPrimary) == 0 || dtAEL[0].strAutoEnrolmentContactSurname == "")
                            {
                                objBLLMessage = new clsBLLMessage();
                                objBLLMessage.MessageTitle = "Report Failed";
                                objBLLMessage.MessageDescription = "Letter cannot be generated as a Primary Contact and Auto Enrolment Contact must be provided.";
                                objBLLMessage.MessageLocation = "Company: " + dtAEL[0].strCompanyName + " | Employee: " + dtAEL[0].strEmployeeForenames.ToString() + " " + dtAEL[0].strEmployeeSurname.ToString();
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                rlsBLLMessage.Add(objBLLMessage);
                            }
                            else
                            {
                                AddAELetterParameters(ref reportParams);

                                strSubject = "Workplace Pensions";

                                // The employee record supplies the company key for the employee
                                // email template lookup and the employee's own PDF password. If
                                // the record is not found, strBody stays empty so the default text
                                // below is used, and the PDF is not protected.
                                objEmployee.GetEmployeeRow(vintPK, ref dtblEmployee);
                                if (dtblEmployee.Rows.Count > 0)
                                {
                                    drEmployee = dtblEmployee[0];
                                    objEmailMessage.GetEmailMessageByFeatureAndRecipient(GalneRen.Payroll.Enums.Recipient.Employee, GalneRen.Payroll.Enums.EmailFunction.AELetters, drEmployee.lngFKCompany, ref strSubject, ref strBody);
                                    strPDFPassword = drEmployee.strEmailPassword;
                                }

                                if (strBody == "")
                                {
                                    // The default employee text greets the employee by forenames,
                                    // names the company twice and is signed with the primary
                                    // contact's name from the filtered row.
                                    strBody = "Dear " + dtAEL[0].strEmployeeForenames + "<br />" +
                                                    "<br />" +
                                                    "You might be aware of Auto Enrolment, commonly known as the 'Workplace Pension'." +
                                                    "<br /><br />" +
                                                    "We're emailing you because an Auto Enrolment activity took place recently when calculating your pay, the details of which you will find attached." +
                                                    "<br /><br />" +
                                                    "Millions of people now have a workplace pension, some for the first time." +
                                                    "<br /><br />" +
                                                    dtAEL[0].strCompanyName + " will need to enrol you into a workplace pension scheme if you:" +
                                                    "<br />" +
                                                    "<ul>" +
                                                    "<li>are not already in one</li>" +
                                                    "<li>are aged between 22 and the State Pension age</li>" +
                                                    "<li>earn more than £10,000 a year</li>" +
                                                    "<li>work in the UK</li>" +
                                                    "</ul>" +
                                                    "<br />" +
                                                    "Once you’re enrolled, not only will you pay in to it but so will " + dtAEL[0].strCompanyName + " and you may also get tax relief from the Government." +
                                                    "<br /><br />" +
                                                    "You can find out how the law affects you by visiting the following website: <a href='http://www.themirarex.gov.uk/individuals/workers-and-workplace-pensions.aspx'>The MiraRex</a>" +
                                                    "<br /><br />" +
                                                    "Yours sincerely," +
                                                    "<br />" +
                                                    dtAEL[0].strPrimaryContactForenames + " " + dtAEL[0].strPrimaryContactSurname;
                                }
                                else
                                {
                                    clsSelectionEmailReport objSelectionReport = new clsSelectionEmailReport();

                                    // The company key comes from the filtered employee row.
                                    objSelectionReport.intFKCompany = dtAEL[0].lngPKCompany;
                                    objSelectionReport.intPKEmployee = vintPK;
                                    objSelectionReport.intReportID = ReportID.AutoEnrolmentLetter;
                                    objSelectionReport.strReportName = "Auto Enrolment Letter";
                                    objSelectionReport.strUserDisplayName = clsGlobal.strCurrentUserDisplayName;

                                    objEmail.ProcessEmailPlaceholders(false, objSelectionReport, ref strSubject, ref strBody);
                                }

                                // The PDF is exported before the email address is checked, so an
                                // employee without an address still gets a file written to the
                                // dated folder.
                                blnReturn = RunReport(dt, dtType, ReportID.AutoEnrolmentLetter, venmReportAction, strPDFDirectory, strPDFFilename, ref rlsBLLMessage, reportParams);
                                if (blnReturn)
                                {
                                    // An empty address sets the result to false and adds a
                                    // warning; the exported file is kept and the history record is
                                    // not updated.
                                    if (dtAEL[0].strEmployeeEmail == "")
                                    {
                                        blnReturn = false;
                                        objBLLMessage = new clsBLLMessage();
                                        objBLLMessage.MessageTitle = "Email Failed";
                                        objBLLMessage.MessageDescription = "Employee email address has not been provided.";
                                        objBLLMessage.MessageLocation = "Company: " + dtAEL[0].strCompanyName + " | Employee: " + dtAEL[0].strEmployeeForenames.ToString() + " " + dtAEL[0].strEmployeeSurname.ToString();
                                        objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                                        rlsBLLMessage.Add(objBLLMessage);
                                    }
                                    else
                                    {
                                        if (strPDFPassword != "")
                                        {
                                            blnReturn = objEmail.PasswordProtectPDF(strPDFDirectory + strPDFFilename, strPDFPassword);
                                        }

                                        // Sent to the address on the letter row using the row's
                                        // company key; the attachment path is folder plus file
                                        // name, the same path CreatePDFStream wrote, and the &&
                                        // skips sending when protection failed.
                                        blnReturn = blnReturn && objEmail.SendEmail(dtAEL[0].lngPKCompany, strSubject, strBody, dtAEL[0].strEmployeeEmail, ref rlsBLLMessage, strPDFDirectory + strPDFFilename);
                                        if (blnReturn)
                                        {
                                            objBLLMessage = new clsBLLMessage();
                                            objBLLMessage.MessageTitle = "Email Success";
                                            objBLLMessage.MessageDescription = "Letter emailed successfully to employee.";
                                            objBLLMessage.MessageLocation = "Company: " + dtAEL[0].strCompanyName + " | Employee: " + dt.Rows[0][vdtAELetters.strEmployeeForenamesColumn.ColumnName].ToString() + " " + dt.Rows[0][vdtAELetters.strEmployeeSurnameColumn.ColumnName].ToString();
                                            objBLLMessage.MessageType = clsEnum.enmMessageType.Information;
                                            // The single-key overload then marks the history
                                            // record of the first filtered row as emailed.
                                            rlsBLLMessage.Add(objBLLMessage);

                                            //processing successful, update the pension fund history information
                                            SetLetterToSuccessfullyProcess(dtAEL[0].lngPKAutoEnrolHistory, ReportAction.EmailEmployee, ref rlsBLLMessage);
                                        }
                                    }
                                }
                            }

                            dt.Clear();
                        }
                    }
                    // Print reports.
                    else if (venmReportAction == ReportAction.Print)
                    {
                        // Printing uses the caller's table itself, not a copy: all its rows go
                        // into one report, every row's history record is marked Printed after a
                        // successful print, and dt.Clear() at the end of this branch empties
                        // vdtAELetters for the caller.
                        dt = vdtAELetters;
                        AddAELetterParameters(ref reportParams);
                        blnReturn = RunReport(dt, dtType, ReportID.AutoEnrolmentLetter, venmReportAction, strPDFDirectory, strPDFFilename, ref rlsBLLMessage, reportParams);

                        if (blnReturn)
                        {
                            // The success message depends on the selection scope; the Processed
                            // and Company messages read row 0 directly, which throws on an empty
                            // table, while the remaining scope checks the row count first.
                            if (vobjSelectionGlobalReport.enmGlobalSelectionType == GlobalSelectionType.Processed)
                            {
                                objBLLMessage = new clsBLLMessage();
                                objBLLMessage.MessageTitle = "Print Success";
                                objBLLMessage.MessageDescription = "Letter printed successfully for employee.";
                                objBLLMessage.MessageLocation = "Employee: " + dt.Rows[0][vdtAELetters.strEmployeeForenamesColumn.ColumnName].ToString() + " " + dt.Rows[0][vdtAELetters.strEmployeeSurnameColumn.ColumnName].ToString();
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Information;
                                rlsBLLMessage.Add(objBLLMessage);
                            }
                            else if (vobjSelectionGlobalReport.enmGlobalSelectionType == GlobalSelectionType.Company)
                            {
                                objBLLMessage = new clsBLLMessage();
                                objBLLMessage.MessageTitle = "Print Success";
                                objBLLMessage.MessageDescription = "Letter printed successfully for all employees in company.";
                                objBLLMessage.MessageLocation = "Company: " + vdtAELetters[0].strCompanyName;
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Information;
                                rlsBLLMessage.Add(objBLLMessage);
                            }
                            else
                            {
                                objBLLMessage = new clsBLLMessage();
                                objBLLMessage.MessageTitle = "Print Success";
                                objBLLMessage.MessageDescription = "Letters printed successfully for company.";
                                if (vdtAELetters.Rows.Count > 0)
                                {
                                    objBLLMessage.MessageLocation = "Company: " + vdtAELetters[0].strCompanyName;
                                }
                                objBLLMessage.MessageType = clsEnum.enmMessageType.Information;
                                rlsBLLMessage.Add(objBLLMessage);
                            }

                            //processing successful, update the pension fund history information
                            SetLetterToSuccessfullyProcess(vdtAELetters, ReportAction.Print, ref rlsBLLMessage);
                        }

                        dt.Clear();
                    }
                    // Window reports.
                    else if (venmReportAction == ReportAction.PrintPreview)
                    {
                        // Preview runs the same report in the modal viewer; the table is not
                        // cleared and no history record is changed.
                        dt = vdtAELetters;
                        AddAELetterParameters(ref reportParams);
                        blnReturn = RunReport(dt, dtType, ReportID.AutoEnrolmentLetter, venmReportAction, strPDFDirectory, strPDFFilename, ref rlsBLLMessage, reportParams);
                    }

                    // Empties the local working table whichever action ran.
                    dtAEL.Clear();
                }
                catch (Exception ex)
                {
                    blnReturn = false;
                    throw ex;
                }
                return blnReturn;
            }

            /// <summary>
            /// Marks one auto enrolment history record as dealt with: the email actions set
            /// Emailed, Export, Print and PrintPreview set Printed, and Portal sets Portaled; any
            /// other action, such as RTF, keeps the stored status. In every case dtmLetterSent is
            /// set to the current time, the row is written back and the update's result is
            /// returned. A record that cannot be loaded raises an exception.
            /// </summary>
            private bool SetLetterToSuccessfullyProcess(int vintPKAutoEnrolHistory, ReportAction venmReportAction, ref List<clsBLLMessage> rlsBLLMessage)
            {
                bool blnReturn = true;
                clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
                dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtblAEH = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

                try
                {
                    blnReturn = objAutoEnrolHistory.GetAutoEnrolHistoryRow(vintPKAutoEnrolHistory, ref dtblAEH);

                    if (blnReturn == true)
                    {
                        dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = dtblAEH[0];

                        if (venmReportAction == ReportAction.Email || venmReportAction == ReportAction.EmailCompany || venmReportAction == ReportAction.EmailEmployee)
                        {
                            drAutoEnrolHistory.lngenmLetterStatus = (int)GalneRen.Pensions.Enums.LetterStatus.Emailed;
                        }
                        else if (venmReportAction == ReportAction.Export || venmReportAction == ReportAction.Print || venmReportAction == ReportAction.PrintPreview)
                        {
                            drAutoEnrolHistory.lngenmLetterStatus = (int)GalneRen.Pensions.Enums.LetterStatus.Printed;
                        }
                        else if (venmReportAction == ReportAction.Portal)
                        {
                            drAutoEnrolHistory.lngenmLetterStatus = (int)GalneRen.Pensions.Enums.LetterStatus.Portaled;
                        }
                        drAutoEnrolHistory.dtmLetterSent = System.DateTime.Now;

                        blnReturn = objAutoEnrolHistory.UpdateRow(drAutoEnrolHistory, ref rlsBLLMessage);

                        dtblAEH.Clear();
                    }
                    else
                    {
                        throw new Exception("Error retrieving the auto enrol history record");
                    }
                }
                catch (Exception ex)
                {
                    blnReturn = false;
                    throw ex;
                }
                return blnReturn;
            }

            /// <summary>
            /// Applies the same status rule to the history record behind every row of the letters
            /// table, one load and update per row. The first record that cannot be loaded stops the
            /// loop with an exception, leaving the records before it already updated; the result is
            /// that of the last row's update, and an empty table returns true with no updates.
            /// </summary>
            private bool SetLetterToSuccessfullyProcess(dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable vdtAELetters, ReportAction venmReportAction, ref List<clsBLLMessage> rlsBLLMessage)
            {
                bool blnReturn = true;
                clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
                dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtblAEH = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

                try
                {
                    foreach (dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow drAELetters in vdtAELetters.Rows)
                    {
                        blnReturn = objAutoEnrolHistory.GetAutoEnrolHistoryRow(drAELetters.lngPKAutoEnrolHistory, ref dtblAEH);

                        if (blnReturn == true)
                        {
                            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = dtblAEH[0];

                            if (venmReportAction == ReportAction.Email || venmReportAction == ReportAction.EmailCompany || venmReportAction == ReportAction.EmailEmployee)
                            {
                                drAutoEnrolHistory.lngenmLetterStatus = (int)GalneRen.Pensions.Enums.LetterStatus.Emailed;
                            }
                            else if (venmReportAction == ReportAction.Export || venmReportAction == ReportAction.Print || venmReportAction == ReportAction.PrintPreview)
                            {
                                drAutoEnrolHistory.lngenmLetterStatus = (int)GalneRen.Pensions.Enums.LetterStatus.Printed;
                            }
                            else if (venmReportAction == ReportAction.Portal)
                            {
                                drAutoEnrolHistory.lngenmLetterStatus = (int)GalneRen.Pensions.Enums.LetterStatus.Portaled;
                            }
                            drAutoEnrolHistory.dtmLetterSent = System.DateTime.Now;

                            blnReturn = objAutoEnrolHistory.UpdateRow(drAutoEnrolHistory, ref rlsBLLMessage);

                            // The reused history table is emptied after each row so the next load
                            // starts from an empty table and index 0 is taken from that load.
                            dtblAEH.Clear();
                        }
                        else
                        {
                            throw new Exception("Error retrieving the auto enrol history record");
                        }
                    }
                }
                catch (Exception ex)
                {
                    blnReturn = false;
                    throw ex;
                }
                return blnReturn;
            }

            /// <summary>
            /// Fetches one letter type, or all types together, for one company, starting pay period
            /// and pay frequency, returns the table and its runtime type by ref, then builds a
            /// relative PDF path with a folder per frequency and period. Unmatched letter types
            /// leave rdt untouched and continue with true; a failed company lookup returns false
            /// without a message.
            /// </summary>
            private bool ProcessLettersByCompany(clsSelectionGlobalReport vobjSelectionGlobalReport, AutoEnrolmentLetterType venmAutoEnrolmentLetterType, ref string rstrPDFDirectory, ref List<clsBLLMessage> rlsBLLMessage, ref DataTable rdt, ref Type rdtType)
            {
                bool blnReturn = true;
                int intGFP = 0;
                string strSheetName = "";

                //tbl
                clsCompany objCompany = new clsCompany();
                dstCompany.tblCompanyDataTable dtblCompany = new dstCompany.tblCompanyDataTable();
                dstCompany.tblCompanyRow drCompany;
                clsLUPayFrequency objPayFreq = new clsLUPayFrequency();
                clsPensionFund objPensionFund = new clsPensionFund();
                //vw
                dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable dtAEL = new dstxAutoEnrolmentLetter.vwAutoEnrolmentLetterDataTable();
                dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable dtAEI = new dstxAutoEnrolmentInsert.vwAutoEnrolmentInsertDataTable();
                dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable dtNEL = new dstxNonEnrolmentLetter.vwNonEnrolmentLetterDataTable();
                dstxPostponementLetter.vwPostponementLetterDataTable dtPL = new dstxPostponementLetter.vwPostponementLetterDataTable();
                //generic
                dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable vdt = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();

                try
                {
                    // The pay frequency enum is turned into its stored key first, because every
                    // fetch below filters by that key rather than by the enum.
                    objPayFreq.GetPKFromEnum(ref intGFP, vobjSelectionGlobalReport.enmPayFrequency);
                    switch (venmAutoEnrolmentLetterType)
                    {
                        case AutoEnrolmentLetterType.AutoEnrolmentLetter:
                            //Instantiate the BLL function and call the get letters procedure for the selected company and pay period.
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersByPayPeriod(vobjSelectionGlobalReport.intFKCompany, vobjSelectionGlobalReport.intStartPayPeriod, intGFP, ref dtAEL);
                            if (blnReturn == true)
                            {
                                // Return the datatable and its type.
                                rdt = dtAEL;
                                rdtType = dtAEL.GetType();
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                            }
                            break;
                        case AutoEnrolmentLetterType.AutoEnrolmentInsert:
                            blnReturn = objPensionFund.GetAutoEnrolmentInsertsByPayPeriod(vobjSelectionGlobalReport.intFKCompany, vobjSelectionGlobalReport.intStartPayPeriod, intGFP, ref dtAEI);
                            if (blnReturn == true)
                            {
                                // Return the datatable and its type.
                                rdt = dtAEI;
                                rdtType = dtAEI.GetType();
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                            }
                            break;
                        case AutoEnrolmentLetterType.NonEnrolmentLetter:
                            blnReturn = objPensionFund.GetNonEnrolmentLettersByPayPeriod(vobjSelectionGlobalReport.intFKCompany, vobjSelectionGlobalReport.intStartPayPeriod, intGFP, ref dtNEL);
                            if (blnReturn == true)
                            {
                                // Return the datatable and its type.
                                rdt = dtNEL;
                                rdtType = dtNEL.GetType();
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                            }
                            break;
                        case AutoEnrolmentLetterType.PostponementLetter:
                            blnReturn = objPensionFund.GetPostponementLettersByPayPeriod(vobjSelectionGlobalReport.intFKCompany, vobjSelectionGlobalReport.intStartPayPeriod, intGFP, ref dtPL);
                            if (blnReturn == true)
                            {
                                // Return the datatable and its type.
                                rdt = dtPL;
                                rdtType = dtPL.GetType();
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                            }
                            break;
                        case AutoEnrolmentLetterType.AllLetters:
                            // The combined fetch takes the frequency key before the pay period,
                            // the reverse of the single-type fetches above.
                            blnReturn = objPensionFund.GetAutoEnrolmentLettersWhereRequiredByCompaniesByPeriod(vobjSelectionGlobalReport.intFKCompany, intGFP, vobjSelectionGlobalReport.intStartPayPeriod, ref vdt);
                            if (blnReturn == true)
                            {
                                rdt = vdt;
                                rdtType = vdt.GetType();
                            }
                            else
                            {
                                blnReturn = false;
                                rlsBLLMessage.Add(new clsBLLMessage("There are no letters waiting to be printed for the selection.", clsEnum.enmMessageType.Error));
                            }
                            break;
                    }
                    if (blnReturn == true)
                    {
                        blnReturn = objCompany.GetCompanyRow(vobjSelectionGlobalReport.intFKCompany, ref dtblCompany);
                        if (blnReturn == true)
                        {
                            // A true company lookup is taken to mean a first row exists; its name
                            // drives both the folder and the file name.
                            drCompany = dtblCompany[0];

                            //Get the pay freqeuncy string equivalent from the enum value.
                            objPayFreq.GetPayFrequencyAbbreviationFromEnum(vobjSelectionGlobalReport.enmPayFrequency, ref strSheetName);

                            // Relative path: the company name without spaces, then a folder named
                            // frequency abbreviation plus start period, then a file of company
                            // name, company key, report ID and again abbreviation plus period.
                            // With abbreviation A, period 6, company 'A B', key 4 and report ID R
                            // this gives AB/A6/AB_4_R_A6.pdf.
                            rstrPDFDirectory = drCompany.strCompanyName.Replace(" ", "") + "/" +
                                        strSheetName +
                                        vobjSelectionGlobalReport.intStartPayPeriod +
                                        "/" +
                                        drCompany.strCompanyName.Replace(" ", "") +
                                        "_" +
                                        vobjSelectionGlobalReport.intFKCompany + "_" +
                                        vobjSelectionGlobalReport.intReportID.ToString() + "_" + strSheetName +
                                        vobjSelectionGlobalReport.intStartPayPeriod + ".pdf";
                        }
                    }
                }
                catch (Exception ex)
                {
                    throw ex;
                }
                return blnReturn;
            }
        #endregion
    }
 }
