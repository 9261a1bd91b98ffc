/*
 * Renders a LocalReport either into one in-memory EMF stream per page for printing, or into a PDF
 * file in a directory. Render fills ilsStreams through a callback, and printDoc_PrintPage draws
 * the streams in order using intCurrentPageIndex, so PrintReport must render before Print runs.
 * The printer comes from settings passed by the caller. Without those, it is the printer assigned
 * to the user by AssignPrinter, and otherwise the default. LoadReportData prepares the report's
 * embedded definition and data source beforehand, and Dispose closes any streams still held.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;
using System.Drawing;
using System.Drawing.Printing;
using System.Drawing.Imaging;
using Microsoft.Reporting.WinForms;
using DORVAVO.Datasets.Standard;
using BRASAVEL;
using GalneRen.Reports;

namespace SolviDex
{
    public class clsReportPrinting : IDisposable
    {

        #region Variable and Class Declarations
        // Export path variables
        private string strPDFExportDirectory = "";
        /// <summary>
        /// Joined to strPDFExportDirectory with no separator, so the directory must end with one:
        /// "C:\out\" + "a.pdf" gives "C:\out\a.pdf".
        /// </summary>
        private string strFilename = "";
        #endregion

        #region Property declarations
        /// <summary>
        /// Index of the next stream to draw; reset to 0 before each print run.
        /// </summary>
        private int intCurrentPageIndex;
        /// <summary>
        /// Holds one stream per rendered page for printing, or the PDF file stream for export. Both
        /// render paths replace it, and Dispose closes and clears it.
        /// </summary>
        private IList<Stream> ilsStreams;
        //to hold the printer settings obj
        private PrinterSettings mobjPrinterSettings { get; set; }
        #endregion

        #region Methods

        /// <summary>
        /// Assigns stored procedure queries to aspects of the specified<para/>
        /// report including datasources.
        /// </summary>
        /// <returns>Returns whether the data loaded correctly.</returns>
        public bool LoadReportData(ref LocalReport robjLocalReport, clsMain.ReportData vobjReportData)
        {
            clsReports objReports = new clsReports();

            try
            {
                // The resource name is the fixed prefix plus the file name, e.g. "Remit.rdlc"
                // becomes "SolviDex.Reports.Remit.rdlc", so the file name must match the embedded
                // resource.
                robjLocalReport.ReportEmbeddedResource = "SolviDex.Reports." + vobjReportData.strReportFileName;
                ReportDataSource datrptDataSources = new ReportDataSource();
                // The data source name must match the dataset name inside the report definition,
                // or the report will not bind to dtReport.
                datrptDataSources.Name = vobjReportData.strQueryName;
                datrptDataSources.Value = vobjReportData.dtReport;
                // Existing data sources are not cleared, so this adds to whatever the report
                // already holds.
                robjLocalReport.DataSources.Add(datrptDataSources);

                // Set specific ssrs report variables
                objReports.SetSSRSParams(ref robjLocalReport, vobjReportData.intReportID);
            }
            catch (Exception errException) { throw errException; }

            // Always true when it returns; failures surface only as exceptions.
            return true;
        }

        /// <summary>
        /// Prints report
        /// </summary>
        /// <param name="vintFKUser">User whose assigned printer is used.</param>
        private void Print(int vintFKUser)
        {
            string strPrinterName = "";

            try
            {
                // Printing needs rendered pages, so PrintReport must have filled the list first.
                if (ilsStreams == null || ilsStreams.Count == 0)
                {
                    throw new Exception("No stream to print.");
                }

                PrintDocument printDoc = new PrintDocument();

                PrinterSettings ps = new PrinterSettings();

                // With no printers installed, the whole block is skipped and nothing prints, with
                // no exception.
                if (PrinterSettings.InstalledPrinters.Count > 0)
                {
                    //get Printer
                    AssignPrinter(82, ref strPrinterName, vintFKUser);
                    // Settings passed by the caller take precedence over the user's assigned
                    // printer.
                    if (mobjPrinterSettings == null)
                    {
                        if (strPrinterName.Length > 0)
                        {
                            printDoc.PrinterSettings.PrinterName = strPrinterName;
                            ps = printDoc.PrinterSettings;
                        }
                        else //use default
                        {
                            // A new PrinterSettings points at the system default printer.
                            ps = new PrinterSettings();
                        }
                    }
                    else
                    {
                        ps = mobjPrinterSettings;
                    }

                    // Landscape is forced on every path, including on the caller's own settings
                    // object, to match the 11in by 8.5in render.
                    ps.DefaultPageSettings.Landscape = true;
                    printDoc.PrinterSettings = ps;

                    // IsValid is false when the chosen printer name does not match a usable
                    // printer.
                    if (!printDoc.PrinterSettings.IsValid)
                    {
                        throw new Exception("Cannot find the default printer.");
                    }
                    else
                    {
                        printDoc.PrintPage += new PrintPageEventHandler(printDoc_PrintPage);
                        intCurrentPageIndex = 0;
                        // Print raises PrintPage once per page until HasMorePages is false.
                        printDoc.Print();
                    }
                }


            }
            catch (Exception errException) { throw errException; }

        }

        /// <summary>
        /// Prints report to printer
        /// </summary>
        /// <param name="sender">Object which initiates the event.</param>
        /// <param name="e">Print page.</param>
        private void printDoc_PrintPage(object sender, PrintPageEventArgs e)
        {
            // Reads the current page's stream, which PrintReport rewound to position 0.
            Metafile pageImage = new Metafile(ilsStreams[intCurrentPageIndex]);
            // Shifts the rectangle back by the hard margins so the page image starts at the paper
            // edge rather than the printable-area origin. For example, HardMarginX 18.4 rounds to
            // 18, so drawing starts 18 units left of the origin.
            Rectangle adjustedRect = new Rectangle(e.PageBounds.Left - Convert.ToInt32(e.PageSettings.HardMarginX),
                                                   e.PageBounds.Top - Convert.ToInt32(e.PageSettings.HardMarginY),
                                                   e.PageBounds.Width,
                                                   e.PageBounds.Height);

            // Draw a white background for the report
            e.Graphics.FillRectangle(Brushes.White, adjustedRect);

            // Draw the report content
            e.Graphics.DrawImage(pageImage, adjustedRect);

            // Prepare for the next page. Make sure we haven't hit the end.
            intCurrentPageIndex++;
            // With 3 streams, the index reaches 3 after the third page, so printing stops.
            e.HasMorePages = (intCurrentPageIndex < ilsStreams.Count);

        }


        /// <summary>
        /// Print the specified report in landscape mode.
        /// </summary>
        /// <param name="vrptLocal">Report to print.</param>
        /// <param name="vintFKUser">User whose assigned printer is used.</param>
        /// <param name="vobjPrinterSettings">Printer settings to use, if any.</param>
        public void PrintReport(LocalReport vrptLocal, int vintFKUser,PrinterSettings  vobjPrinterSettings)
        {
            try
            {
                // Null here makes Print fall back to the user's assigned printer or the default.
                mobjPrinterSettings = vobjPrinterSettings;
                ilsStreams = new List<Stream>();

                #region print in landscape mode

                Warning[] warnings;
                // The Image renderer calls CreateStream once per page, giving one EMF stream per
                // page at 11in by 8.5in with 0.25in margins.
                vrptLocal.Render("Image", "<DeviceInfo>" +
                    "  <OutputFormat>EMF</OutputFormat>" +
                    "  <PageWidth>11in</PageWidth>" +
                    "  <PageHeight>8.5in</PageHeight>" +
                    "  <MarginTop>0.25in</MarginTop>" +
                    "  <MarginLeft>0.25in</MarginLeft>" +
                    "  <MarginRight>0.25in</MarginRight>" +
                    "  <MarginBottom>0.25in</MarginBottom>" +
                    "</DeviceInfo>", CreateStream, out warnings);


                #endregion
                // Rendering leaves each stream at its end, and the Metafile reads from the current
                // position, so each one is rewound.
                foreach (Stream stream in ilsStreams)
                {
                    stream.Position = 0;
                }

                intCurrentPageIndex = 0;
                Print(vintFKUser);
            }
            catch (LocalProcessingException errLocalProcessingException) { throw errLocalProcessingException; }
            catch (Exception errException) { throw errException; }
        }


        /// <summary>
        /// Export the given report as a PDF file.
        /// </summary>
        /// <param name="vrptLocal">Report to export.</param>
        /// <param name="vstrExportPath">Directory to export to.</param>
        /// <param name="vstrFilename">Name of the exported file.</param>
        private void ExportReport(LocalReport vrptLocal, string vstrExportPath, string vstrFilename)
        {
            try
            {
                ilsStreams = new List<Stream>();
                // CreatePDFStream reads these two fields during Render, so they must be set first.
                strPDFExportDirectory = vstrExportPath;
                strFilename = vstrFilename;

                #region export in landscape mode

                Warning[] warnings;
                // The PDF output is written to disk through CreatePDFStream.
                vrptLocal.Render("PDF", "<DeviceInfo>" +
                    "  <OutputFormat>EMF</OutputFormat>" +
                    "  <PageWidth>11in</PageWidth>" +
                    "  <PageHeight>8.5in</PageHeight>" +
                    "  <MarginTop>0.25in</MarginTop>" +
                    "  <MarginLeft>0.25in</MarginLeft>" +
                    "  <MarginRight>0.25in</MarginRight>" +
                    "  <MarginBottom>0.25in</MarginBottom>" +
                    "</DeviceInfo>", CreatePDFStream, out warnings);


                #endregion

                // The file stream stays open after export until Dispose closes it.
                foreach (Stream stream in ilsStreams)
                {
                    stream.Position = 0;
                }

                intCurrentPageIndex = 0;
            }
            catch (LocalProcessingException errLocalProcessingException) { throw errLocalProcessingException; }
            catch (Exception errException) { throw errException; }
        }

        /// <summary>
        /// Ignores the name, extension and MIME arguments that Render supplies. It creates the
        /// export directory if needed and opens the file with FileMode.Create, which overwrites an
        /// existing file of the same name.
        /// </summary>
        private Stream CreatePDFStream(string strName, string strFileNameExtension, Encoding encoding,
                                    string strMimeType, bool blWillSeek)
        {
            try
            {
                if (!Directory.Exists(strPDFExportDirectory))
                {
                    Directory.CreateDirectory(strPDFExportDirectory);
                }
                Stream pdfStream = new FileStream(strPDFExportDirectory + strFilename, FileMode.Create);
                ilsStreams.Add(pdfStream);
                return pdfStream;
            }
            catch (LocalProcessingException errLocalProcessingException) { throw errLocalProcessingException; }
            catch (Exception errException) { throw errException; }
        }

        /// <summary>
        /// Gives Render a fresh memory stream for each page and keeps it in ilsStreams for
        /// printing. The callback arguments are unused.
        /// </summary>
        private Stream CreateStream(string strName, string strFileNameExtension, Encoding encoding,
                                    string strMimeType, bool blWillSeek)
        {
            try
            {
                Stream objMemoryStream = new MemoryStream();
                ilsStreams.Add(objMemoryStream);
                return objMemoryStream;
            }
            catch (LocalProcessingException errLocalProcessingException) { throw errLocalProcessingException; }
            catch (Exception errException) { throw errException; }
        }

        /// <summary>
        /// Closes every held stream and sets the list to null, so a second call does nothing.
        /// </summary>
        public void Dispose()
        {
            try
            {
                if (ilsStreams != null)
                {
                    foreach (Stream Stream in ilsStreams)
                        Stream.Close();
                    ilsStreams = null;
                }
            }
            catch (LocalProcessingException errLocalProcessingException) { throw errLocalProcessingException; }
            catch (Exception errException) { throw errException; }
        }

        /// <summary>
        /// Gets the printer from tblUserReportPrinter table for the report.<para/>If no manual setting found<para/>
        /// the printer name is left unchanged.<para/>
        /// Also check if printer exists.
        /// </summary>
        /// <returns>Returns true when the report was found.</returns>
        public bool AssignPrinter(int vintReportNumber, ref string rstrPrinterName, int vintFKUser)
        {
            clsReport objclsReport = new clsReport();
            dstReport.tblReportDataTable dttReport = new dstReport.tblReportDataTable();
            clsUserReportPrinter objclsUserReportPrinter = new clsUserReportPrinter();
            dstUserReportPrinter.tblUserReportPrinterDataTable dttUserReportPrinter =
                                                            new dstUserReportPrinter.tblUserReportPrinterDataTable();
            clsPrinter objclsPrinter = new clsPrinter();
            dstPrinter.tblPrinterDataTable dttPrinter = new dstPrinter.tblPrinterDataTable();
            try
            {
                // A missing report throws. A missing user assignment or printer row only leaves
                // the name unchanged and still returns true.
                if (objclsReport.GetReportByReportNumber(vintReportNumber, ref dttReport))
                {
                    // Only the first matching assignment row, and later the first printer row, are
                    // used.
                    if (objclsUserReportPrinter.GetRowByFKReportandFKUser(dttReport[0].lngPKReport, vintFKUser,
                                    ref dttUserReportPrinter))
                    {
                        if (objclsPrinter.GetPrinterRow(dttUserReportPrinter[0].lngFKPrinter, ref dttPrinter))
                        {
                            // The stored device name must equal an installed printer name exactly.
                            // If none matches, rstrPrinterName keeps its incoming value.
                            foreach (string strPrinter in PrinterSettings.InstalledPrinters)
                            {
                                if (strPrinter == dttPrinter[0].strDeviceName)
                                {
                                    rstrPrinterName = strPrinter;
                                    break;
                                }
                            }
                        }
                    }
                }
                else
                {
                    throw new Exception("Report not found in tblReport.");
                }
            }
            catch (Exception errException) { throw errException; }

            // Always true when it returns, since a missing report throws instead.
            return true;
        }

        #endregion
    }
}
