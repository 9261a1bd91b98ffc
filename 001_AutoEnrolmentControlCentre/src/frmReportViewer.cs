using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Reporting.WinForms;

namespace AutoEnrolmentControlCentre
{
    /// <summary>
    /// Shows a built report: its definition, data sources and parameters are copied into the
    /// viewer's own local report.
    /// </summary>
    public partial class frmReportViewer : Form
    {
        private LocalReport rptLocal { get; set; }

        private IEnumerable<ReportParameter> ReportParameters { get; set; }

        public frmReportViewer(LocalReport vrptLocal, IEnumerable<ReportParameter> vReportParameters)
        {
            InitializeComponent();

            rptLocal = vrptLocal;
            ReportParameters = vReportParameters;
        }

        private void frmReportViewer_Load(object sender, EventArgs e)
        {
            rptViewer.LocalReport.ReportPath = rptLocal.ReportPath;
            rptViewer.LocalReport.DataSources.Clear();
            foreach (ReportDataSource objDataSource in rptLocal.DataSources)
            {
                rptViewer.LocalReport.DataSources.Add(objDataSource);
            }
            if (ReportParameters != null)
            {
                rptViewer.LocalReport.SetParameters(ReportParameters);
            }
            rptViewer.RefreshReport();
        }
    }
}
