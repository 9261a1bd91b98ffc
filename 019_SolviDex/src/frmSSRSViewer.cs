using System;
using System.Collections.Generic;
using System.Drawing.Printing;
using System.Windows.Forms;
using Microsoft.Reporting.WinForms;
using BRASAVEL;
using GalneRen.Payroll;
using Enums = GalneRen.Reports.Enums;

namespace SolviDex
{
    /// <summary>
    /// Runs one report that clsReports.RunReport has prepared (mobjReportData with its dtReport,
    /// the selection, the error list, the printer settings and the action) when it is shown:
    /// PrintPreview shows the report in the viewer, Print prints it on the user's printer and
    /// Export saves it as a PDF file, both then closing the form. Once the report has been put
    /// out, clsReports.PostReportProcessing updates the stored returns, adding its messages to
    /// mlsBLLError.
    /// </summary>
    public class frmSSRSViewer : Form
    {
        public clsMain.ReportData mobjReportData;
        public clsSelectionIRRemittance mobjSelection;
        public List<clsBLLMessage> mlsBLLError;
        public PrinterSettings mobjPrinterSettings;
        public Enums.ReportAction mintReportAction;

        NORMEVEX.Message.clsMessage mobjMessage = new NORMEVEX.Message.clsMessage();

        #region Controls
        private Microsoft.Reporting.WinForms.ReportViewer rvReport;
        #endregion

        public frmSSRSViewer()
        {
            InitializeComponent();
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            rvReport = new Microsoft.Reporting.WinForms.ReportViewer();
            SuspendLayout();
            //
            // rvReport
            //
            rvReport.Dock = System.Windows.Forms.DockStyle.Fill;
            rvReport.Name = "rvReport";
            rvReport.ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local;
            //
            // frmSSRSViewer
            //
            ClientSize = new System.Drawing.Size(1100, 850);
            Controls.Add(rvReport);
            Name = "frmSSRSViewer";
            Load += new System.EventHandler(frmSSRSViewer_Load);
            ResumeLayout(false);
        }

        #endregion

        private void frmSSRSViewer_Load(object sender, EventArgs e)
        {
            clsReports objReports = new clsReports();
            clsReportPrinting objReportPrinting = new clsReportPrinting();
            LocalReport objLocalReport = rvReport.LocalReport;
            bool blnReportOut = true;

            try
            {
                Text = objReports.SetCaption(mobjReportData.intReportID);
                objReportPrinting.LoadReportData(ref objLocalReport, mobjReportData);

                switch (mintReportAction)
                {
                    case Enums.ReportAction.Print:
                        objReportPrinting.PrintReport(objLocalReport, mobjSelection.intFKUser, mobjPrinterSettings);
                        objReportPrinting.Dispose();
                        break;
                    case Enums.ReportAction.Export:
                        blnReportOut = ExportReport(objReports, objLocalReport);
                        break;
                    default:
                        rvReport.RefreshReport();
                        break;
                }

                if (blnReportOut)
                {
                    objReports.PostReportProcessing(mobjReportData.intReportID, mobjSelection, ref mlsBLLError);
                }

                // Printing and exporting need no viewer, so the form goes once it has opened.
                if (mintReportAction != Enums.ReportAction.PrintPreview)
                {
                    BeginInvoke(new MethodInvoker(Close));
                }
            }
            catch (Exception ex)
            {
                mobjMessage.DisplayExceptionError(ex);
            }
        }

        /// <summary>
        /// Asks where to save the PDF; returns false when the user cancels.
        /// </summary>
        private bool ExportReport(clsReports vobjReports, LocalReport vrptLocal)
        {
            using (SaveFileDialog dlgExport = new SaveFileDialog())
            {
                dlgExport.Filter = "PDF files (*.pdf)|*.pdf";
                dlgExport.FileName = mobjReportData.strReportName + ".pdf";
                if (dlgExport.ShowDialog() != DialogResult.OK)
                {
                    return false;
                }
                vobjReports.ExportReport(vrptLocal, dlgExport.FileName);
            }
            return true;
        }
    }
}
