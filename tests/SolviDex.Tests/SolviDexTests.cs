using System;
using System.Data.SqlClient;
using System.Reflection;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll;
using Xunit;

namespace SolviDex.Tests
{
    /// <summary>
    /// The HMRC remittance report as NORSAVEL starts it, and the employment allowance cap its run
    /// recalculates. SQL Server is not here: App.config points the data layer at a closed port.
    /// </summary>
    public class SolviDexTests
    {
        [Fact]
        public void HMRCRemittance_RunsUpToTheReportTableQuery()
        {
            clsSelectionIRRemittance objSelection = new clsSelectionIRRemittance
            {
                intReportID = GalneRen.Reports.Enums.ReportID.HMRCRemittance,
                intFKUser = 1,
                strCompanyPKs = "7",
                intFKCompany = 7
            };

            Assert.Throws<SqlException>(() => new clsMain().RunReportHMRCRemittance(objSelection));
        }

        private static void Invoke(object vobjTarget, string vstrMethod, object[] rarrArguments)
        {
            vobjTarget.GetType().GetMethod(vstrMethod, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(vobjTarget, rarrArguments);
        }

        [Fact]
        public void EmploymentAllowance_IsCappedAt3000AYear()
        {
            clsHMRCRemiitance objHMRC = new clsHMRCRemiitance();
            dstEOYTotal.tblEOYTotalRow drEOYTotal = new dstEOYTotal.tblEOYTotalDataTable().NewtblEOYTotalRow();

            // 2750 claimed so far and 400 due this month: only 250 is due.
            drEOYTotal.dblEmpAllowanceDue = 400;
            Invoke(objHMRC, "CheckEmploymentAllowanceLimit", new object[] { 5, 0, 2750.0, drEOYTotal });
            Assert.Equal(250, drEOYTotal.dblEmpAllowanceDue);

            // Nothing is due in a brought-forward period.
            drEOYTotal.dblEmpAllowanceDue = 400;
            Invoke(objHMRC, "CheckEmploymentAllowanceLimit", new object[] { 2, 3, 100.0, drEOYTotal });
            Assert.Equal(0, drEOYTotal.dblEmpAllowanceDue);

            // Set and submitted in EPS: 500 outstanding plus the 100 this month held gives 600,
            // limited to the 450 reclaimable, to 300 by 2700 brought forward and to 200 by the 100
            // claimed so far.
            drEOYTotal.dblEmploymentAllowance = 100;
            object[] arrArguments = { drEOYTotal, false, 450.0, 500.0, 100.0, 2700.0, false, "" };
            Invoke(objHMRC, "SetandSubmittedInEPSEmploymentAllowance", arrArguments);
            Assert.Equal(200, drEOYTotal.dblEmploymentAllowance);
            Assert.Equal(300.0, (double)arrArguments[4]);
        }
    }
}
