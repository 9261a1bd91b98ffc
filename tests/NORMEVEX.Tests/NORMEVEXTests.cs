using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using NORMEVEX;
using NORMEVEX.Email;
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
