using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using NORMEVEX;
using NORMEVEX.Email;
using DORVAVO.Datasets.Extended;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;
using Xunit;

namespace NORMEVEX.Tests
{
    /// <summary>
    /// The UI helpers' jobs that run without SQL Server. (Placeholder substitution reads the company
    /// and employee rows from the database first, so it is not reached here.)
    /// </summary>
    public class NORMEVEXTests
    {
        [Fact]
        public void DirtyHandler_EditInsideAPanel_EnablesOnlyTheFootersMainAction()
        {
            using (Form frm = new Form())
            {
                Panel pnlMain = new Panel();
                TextBox txtName = new TextBox();
                CheckBox chkActive = new CheckBox();
                pnlMain.Controls.Add(txtName);
                pnlMain.Controls.Add(chkActive);
                Panel pnlFooter = new Panel();
                Button btnSave = new Button { Tag = "MainAction", Enabled = false };
                Button btnClose = new Button { Tag = "CancelAction", Enabled = false };
                pnlFooter.Controls.Add(btnSave);
                pnlFooter.Controls.Add(btnClose);
                frm.Controls.Add(pnlMain);
                frm.Controls.Add(pnlFooter);
                txtName.Text = "loaded";

                new clsDirtyHandler(pnlFooter).SetDirtyHandler(frm);
                Assert.False(btnSave.Enabled);

                chkActive.Checked = true;

                Assert.True(btnSave.Enabled);
                Assert.False(btnClose.Enabled);
            }
        }

        private class HeaderClickGrid : DataGridView
        {
            public void ClickHeader(int intColumnIndex)
            {
                OnColumnHeaderMouseClick(new DataGridViewCellMouseEventArgs(intColumnIndex, -1, 0, 0, new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)));
            }
        }

        [Fact]
        public void SelectColumnHeaderClick_GridFilledTwice_TicksEveryRow()
        {
            using (Form frm = new Form())
            {
                HeaderClickGrid dgvUplift = new HeaderClickGrid { MultiSelect = true, AllowUserToAddRows = false, Width = 800 };
                frm.Controls.Add(dgvUplift);
                var dtUplift = new dstxEmployeePensionFundByPensionFundAndUpliftState.spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable();
                dtUplift.Rows.Add("Ann Smith", 3.0, 3.0, 0.0, 0.0, true, 1);
                dtUplift.Rows.Add("Bob Jones", 3.0, 3.0, 0.0, 0.0, true, 1);

                // As the uplift form does: a new helper for each fill of the same grid.
                for (int intFill = 0; intFill < 2; intFill++)
                {
                    clsDataGridView objGrid = new clsDataGridView { dgvControl = dgvUplift };
                    objGrid.PopulateEmployeesRequiringUpliftDataGrid(objGrid, dtUplift);
                }
                dgvUplift.ClickHeader(dgvUplift.Columns["colSelect"].Index);

                Assert.All(dgvUplift.Rows.Cast<DataGridViewRow>(), r => Assert.True((bool)r.Cells["colSelect"].Value));
            }
        }

        [Fact]
        public void PensionRateBox_LeftHoldingOnlyADecimalPoint_ShowsZero()
        {
            using (frmUpdateEmployeePensionFund frm = new frmUpdateEmployeePensionFund(new List<int>()))
            {
                TextBox txtEE = (TextBox)frm.Controls.Find("txtEEPercentage", true).Single();
                TextBox txtER = (TextBox)frm.Controls.Find("txtERPercentage", true).Single();
                frm.ActiveControl = txtEE;
                txtEE.Text = ".";

                frm.ActiveControl = txtER;

                Assert.Equal("0.00", txtEE.Text);
            }
        }

        [Fact]
        public void PopulateCountries_ListsTheCountriesFromCambodiaToCocos()
        {
            clsComboBox objCombo = new clsComboBox { cboControl = new ComboBox() };

            objCombo.PopulateCountries(objCombo);

            Assert.Contains("Canada", objCombo.cboControl.Items.Cast<string>());
            Assert.Contains("China", objCombo.cboControl.Items.Cast<string>());
        }

        [Fact]
        public void SendEmailViaOutlook_FirstRecipientIsTo_TheRestAreCopied()
        {
            string strOutbox = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Outbox");
            if (Directory.Exists(strOutbox)) Directory.Delete(strOutbox, true);

            try
            {
                Assert.True(new clsEmail().SendEmailViaOutlook("payroll@example.com;;hr@example.com", "P60", "<p>Attached</p>"));

                string strMessage = File.ReadAllText(Directory.GetFiles(strOutbox, "*.eml").Single());
                Assert.Contains("To: payroll@example.com", strMessage);
                Assert.Contains("Cc: hr@example.com", strMessage);
                Assert.Contains("Subject: P60", strMessage);
            }
            finally
            {
                if (Directory.Exists(strOutbox)) Directory.Delete(strOutbox, true);
            }
        }

        [Fact]
        public void PasswordProtectPDF_TheFileOpensOnlyWithThePassword()
        {
            string strFile = Path.Combine(Path.GetTempPath(), "NORMEVEX.Tests." + Guid.NewGuid().ToString("N") + ".pdf");
            using (PdfDocument pdfNew = new PdfDocument())
            {
                pdfNew.AddPage();
                pdfNew.Save(strFile);
            }

            try
            {
                Assert.True(new clsEmail().PasswordProtectPDF(strFile, "Secret1"));

                Assert.ThrowsAny<Exception>(() => PdfReader.Open(strFile, PdfDocumentOpenMode.Import).Dispose());
                using (PdfDocument pdfOpened = PdfReader.Open(strFile, "Secret1", PdfDocumentOpenMode.Import))
                {
                    Assert.Equal(1, pdfOpened.PageCount);
                }
            }
            finally
            {
                File.Delete(strFile);
            }
        }
    }
}
