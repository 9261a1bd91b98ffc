using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using BRASAVEL;
using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;
using GalneRen.Generic.Enums;
using GalneRen.Payroll;
using GalneRen.Reports.Enums;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace AutoEnrolmentControlCentre.Tests
{
    /// <summary>
    /// The control centre's jobs, run without SQL Server: App.config points the data layer at a port
    /// of this machine where none listens, so each job goes as far as its database call. Every modal
    /// window the program opens (its error reports, the viewer) is recorded and closed.
    /// </summary>
    public class AutoEnrolmentControlCentreTests
    {
        private static readonly List<string> lstDialogs = new List<string>();

        static AutoEnrolmentControlCentreTests()
        {
            Application.Idle += (sender, e) =>
            {
                Form frmModal = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal);
                if (frmModal != null)
                {
                    FieldInfo fldText = frmModal.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    lstDialogs.Add(frmModal.GetType().Name + ": " + (fldText == null ? frmModal.Text : fldText.GetValue(frmModal)));
                    frmModal.Close();
                }
            };
        }

        public AutoEnrolmentControlCentreTests()
        {
            lstDialogs.Clear();
        }

        private static void AssertDatabaseReported()
        {
            Assert.Contains(lstDialogs, d => d.StartsWith("MessageBoxForm: Problem description") && d.Contains("SqlClient"));
        }

        private static T Field<T>(object objTarget, string strName)
        {
            return (T)objTarget.GetType().GetField(strName, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(objTarget);
        }

        private static void SetProperty(object objTarget, string strName, object objValue)
        {
            objTarget.GetType().GetProperty(strName, BindingFlags.NonPublic | BindingFlags.Instance).SetValue(objTarget, objValue);
        }

        private static object Call(object objTarget, string strName, params object[] objArguments)
        {
            return objTarget.GetType().GetMethod(strName, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(objTarget, objArguments);
        }

        /// <summary>
        /// A new row holds DBNull, which the typed accessors refuse; this gives each column an empty value.
        /// </summary>
        private static void FillDefaults(System.Data.DataRow drRow)
        {
            foreach (System.Data.DataColumn dcColumn in drRow.Table.Columns)
            {
                Type typColumn = dcColumn.DataType;
                drRow[dcColumn] = typColumn == typeof(string) ? "" : typColumn == typeof(DateTime) ? new DateTime(1900, 1, 1) : typColumn.IsValueType ? Activator.CreateInstance(typColumn) : new byte[0];
            }
        }

        private static dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable Letters(params int[] intCompanyAndEmployee)
        {
            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();
            for (int i = 0; i < intCompanyAndEmployee.Length; i += 2)
            {
                dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersRow drLetter = dtLetters.NewvwAutoEnrolmentLettersRow();
                drLetter.lngPKCompany = intCompanyAndEmployee[i];
                drLetter.lngPKEmployee = intCompanyAndEmployee[i + 1];
                drLetter.lngFKSection = 1;
                drLetter.lngenmLetterStatus = 0;
                drLetter.dtmDutyStart = new DateTime(2017, 10, 1);
                drLetter.lngPKAutoEnrolHistory = 100 + i;
                drLetter.strCompanyName = "Acme Ltd";
                drLetter.strEmployeeForenames = "Jo";
                drLetter.strEmployeeSurname = "Bloggs";
                dtLetters.AddvwAutoEnrolmentLettersRow(drLetter);
            }
            return dtLetters;
        }

        [Fact]
        public void Start_SignsInThroughTheDatabase_AndReportsABadArgument()
        {
            MethodInfo mthMain = typeof(clsReport).Assembly.GetType("AutoEnrolmentControlCentre.Program").GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static);

            mthMain.Invoke(null, new object[] { new[] { "Jo/Bloggs,secret" } });
            AssertDatabaseReported();

            // The payroll client passes "user," and writes the password to standard input.
            lstDialogs.Clear();
            StringReader rdrInput = new StringReader("secret" + Environment.NewLine);
            Console.SetIn(rdrInput);
            mthMain.Invoke(null, new object[] { new[] { "Jo/Bloggs," } });
            AssertDatabaseReported();
            Assert.Equal(-1, rdrInput.Peek());

            lstDialogs.Clear();
            mthMain.Invoke(null, new object[] { new[] { "JoBloggs" } });
            Assert.Contains(lstDialogs, d => d.Contains("Index was outside the bounds"));
            Assert.DoesNotContain(Application.OpenForms.Cast<Form>(), f => f is frmGlobalAEControlCentre);
        }

        [Fact]
        public void ControlCentre_ReadsCompaniesAndLettersDue_UpToTheDatabase()
        {
            using (frmGlobalAEControlCentre frmCentre = new frmGlobalAEControlCentre())
            {
                Assert.False(frmCentre.PopulatePreStaging());
                Assert.False(frmCentre.PopulatePostStaging());
                Assert.False(frmCentre.PopulateLettersDue());
            }
            Assert.Equal(3, lstDialogs.Count(d => d.Contains("SqlClient")));
        }

        [Fact]
        public void LettersDue_ForChosenCompanies_SendsTheirKeysAsOneList()
        {
            clsSelectionGlobalAutoEnrolmentReport objSelection = new clsSelectionGlobalAutoEnrolmentReport();
            objSelection.enmGlobalSelectionType = GlobalSelectionType.Company;
            objSelection.intCompanyPKs = new[] { 3, 7, 12 };
            dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable dtLetters = new dstxAutoEnrolmentLetters.vwAutoEnrolmentLettersDataTable();
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            string strPDFDirectory = "";

            Assert.Throws<SqlException>(() => new clsReport().GetAutoEnrolmentLettersDue(objSelection, ref strPDFDirectory, ref dtLetters, ref lsBLLMessage));
            Assert.Equal("3,7,12", objSelection.strCompanyPKs);
        }

        [Fact]
        public void ProcessLetters_ReadTheCompanyForThePdfPath_FromTheDatabase()
        {
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            Assert.Throws<SqlException>(() => new clsReport().ProcessLettersDue(1, new clsSelectionGlobalAutoEnrolmentReport(), Letters(1, 10), ReportAction.EmailCompany, ref lsBLLMessage));
        }

        [Theory]
        [InlineData(clsEnum.enmMessageType.Error, "Errors")]
        [InlineData(clsEnum.enmMessageType.Critical, "Errors")]
        [InlineData(clsEnum.enmMessageType.Warning, "Operation completed successfully with warnings")]
        [InlineData(clsEnum.enmMessageType.Information, "Operation completed successfully with additional information")]
        public void LoadPanel_ShowsTheMostSevereKindOfMessage(clsEnum.enmMessageType venmMostSevere, string strDialogTitle)
        {
            LoadPanel ucPanel = new LoadPanel();
            ucPanel.ErrorList = new List<clsBLLMessage> { new clsBLLMessage("note", clsEnum.enmMessageType.Information), new clsBLLMessage("worst", venmMostSevere) };

            ucPanel.processMessages("Letters processed");

            Assert.Equal(strDialogTitle, ucPanel.ErrorFormTitle);
        }

        private static frmCompanyAEPreStagingPlan Checklist(DateTime dtmStaging)
        {
            frmCompanyAEPreStagingPlan frmPlan = new frmCompanyAEPreStagingPlan(5, null);
            dstCompany.tblCompanyRow drCompany = new dstCompany.tblCompanyDataTable().NewtblCompanyRow();
            FillDefaults(drCompany);
            drCompany.lngPKCompany = 5;
            drCompany.strCompanyName = "Acme Ltd";
            drCompany.dtmDutyStart = dtmStaging;
            drCompany.blnAEActionPlanCreated = true;
            drCompany.blnStagingAssesmentRun = drCompany.blnAECostAnalysisProduced = drCompany.blnAEEmployerDataVerified = false;
            drCompany.blnCompanyAutoEnrolmentSettingsSelected = drCompany.blnQualifyingEarningsConfigured = drCompany.blnAEDeclarationOfComplianceSubmitted = false;
            dstPerson.tblPersonRow drContact = new dstPerson.tblPersonDataTable().NewtblPersonRow();
            drContact.lngPKPerson = 0;
            dstPensionFund.tblPensionFundRow drPensionFund = new dstPensionFund.tblPensionFundDataTable().NewtblPensionFundRow();
            drPensionFund.lngPKPensionFund = 0;

            SetProperty(frmPlan, "drCompany", drCompany);
            SetProperty(frmPlan, "drPrimaryContact", drContact);
            SetProperty(frmPlan, "drAEContact", drContact);
            SetProperty(frmPlan, "drPensionFund", drPensionFund);
            Call(frmPlan, "SetStagingDateAndChecklistProgress", dtmStaging);
            return frmPlan;
        }

        [Fact]
        public void StagingChecklist_TasksAreGreenWhenDone_RedPastTheirDeadline_WhiteBefore()
        {
            using (frmCompanyAEPreStagingPlan frmPlan = Checklist(DateTime.Now.AddMonths(4)))
            {
                Assert.Equal(Color.FromArgb(221, 243, 221), Field<Panel>(frmPlan, "pnlEmployerActionPlan").BackColor);
                Assert.Equal(Color.FromArgb(253, 209, 209), Field<Panel>(frmPlan, "pnlCompanyContact").BackColor);
                Assert.Equal(Color.FromArgb(253, 209, 209), Field<Panel>(frmPlan, "pnlEmployeeRecords").BackColor);
                Assert.Equal(Color.White, Field<Panel>(frmPlan, "pnlCompanyAESettings").BackColor);
                Assert.Equal(Color.White, Field<Panel>(frmPlan, "pnlDeclarationOfCompliance").BackColor);
                Assert.True(Field<Button>(frmPlan, "btnAddPrimaryContact").Enabled);
            }
        }

        [Fact]
        public void StagingChecklist_Save_StoresTheTicksOnTheCompany_AndWritesToTheDatabase()
        {
            using (frmCompanyAEPreStagingPlan frmPlan = Checklist(DateTime.Now.AddMonths(4)))
            {
                Call(frmPlan, "imgEmployeeRecords_Click", null, EventArgs.Empty);
                Call(frmPlan, "imgEmployerActionPlan_Click", null, EventArgs.Empty);

                Assert.False((bool)Call(frmPlan, "SaveCompanyAEChecklistChanges"));

                dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)frmPlan.GetType().GetProperty("drCompany", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(frmPlan);
                Assert.True(drCompany.blnAEEmployerDataVerified);
                // An untagged green panel is ticked again by its first click, so it stays done.
                Assert.True(drCompany.blnAEActionPlanCreated);
                Assert.False(drCompany.blnQualifyingEarningsConfigured);
                AssertDatabaseReported();
            }
        }

        [Fact]
        public void CompanyLetterEditor_RevertLoadsTheTemplate_SaveStoresItAsHtmlInTheDatabase()
        {
            using (frmCompanyLetterEditor frmEditor = new frmCompanyLetterEditor(7))
            {
                SetProperty(frmEditor, "enmAutoEnrolmentLetterType", AutoEnrolmentLetterType.AutoEnrolmentLetter);
                Call(frmEditor, "btnGetStagingDate_Click", null, EventArgs.Empty);
                Assert.Contains("[CompanyName]'s pension scheme", Field<RichTextBox>(frmEditor, "txtLetter").Text);

                dstCompany.tblCompanyRow drCompany = new dstCompany.tblCompanyDataTable().NewtblCompanyRow();
                FillDefaults(drCompany);
                drCompany.lngPKCompany = 7;
                drCompany.strCompanyName = "Acme Ltd";
                SetProperty(frmEditor, "drCompany", drCompany);

                Assert.False((bool)Call(frmEditor, "SaveLetters"));
                Assert.Contains("[CompanyName]'s pension scheme", drCompany.strAutoEnrolmentLetter);
                AssertDatabaseReported();
            }
        }

        [Fact]
        public void DefaultLetterEditor_RevertLoadsTheTemplate_SaveStoresItAsHtmlInTheDatabase()
        {
            using (frmGlobalDefaultLetterEditor frmEditor = new frmGlobalDefaultLetterEditor())
            {
                SetProperty(frmEditor, "enmAutoEnrolmentLetterType", AutoEnrolmentLetterType.PostponementLetter);
                Call(frmEditor, "btnGetStagingDate_Click", null, EventArgs.Empty);
                Assert.Contains("[EmployeeForename]", Field<RichTextBox>(frmEditor, "txtLetter").Text);

                dstDefaultCompany.tblDefaultCompanyRow drDefaultCompany = new dstDefaultCompany.tblDefaultCompanyDataTable().NewtblDefaultCompanyRow();
                FillDefaults(drDefaultCompany);
                drDefaultCompany.lngPKDefaultCompany = 1;
                SetProperty(frmEditor, "drDefaultCompany", drDefaultCompany);

                Assert.False((bool)Call(frmEditor, "SaveLetters"));
                Assert.Contains("[EmployeeForename]", drDefaultCompany.strPostponementLetter);
                AssertDatabaseReported();
            }
        }

        [Fact]
        public void LetterEditors_FontSize_KeepsTheLettersTypefaceForTheSelection()
        {
            using (frmCompanyLetterEditor frmCompany = new frmCompanyLetterEditor(7))
            using (frmGlobalDefaultLetterEditor frmDefault = new frmGlobalDefaultLetterEditor())
            {
                foreach (Form frmEditor in new Form[] { frmCompany, frmDefault })
                {
                    RichTextBox txtLetter = Field<RichTextBox>(frmEditor, "txtLetter");
                    // An installed face other than the fallback one, as Segoe UI is on Windows.
                    txtLetter.Font = new Font(FontFamily.GenericSerif, 12F);
                    txtLetter.Text = "Dear Jo";
                    frmEditor.GetType().GetField("blnLoading", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(frmEditor, false);

                    txtLetter.Select(0, 4);
                    Field<ComboBox>(frmEditor, "cboFontSize").SelectedItem = "16pt";
                    txtLetter.Select(0, 4);

                    Assert.Equal(txtLetter.Font.FontFamily.Name, txtLetter.SelectionFont.FontFamily.Name);
                    Assert.Equal(16F, txtLetter.SelectionFont.SizeInPoints);
                }
            }
        }

        [Fact]
        public void EntitySelection_Continue_HandsTheSelectionToTheTaskAndOpensIt()
        {
            clsSelectionGlobalAutoEnrolmentReport objSelection = new clsSelectionGlobalAutoEnrolmentReport();
            objSelection.enmGlobalSelectionType = GlobalSelectionType.Company;
            objSelection.intCompanyPKs = new[] { 5 };
            frmDeclarationOfCompliance frmTask = new frmDeclarationOfCompliance();

            using (frmGlobalEntitySelection frmSelection = new frmGlobalEntitySelection(frmTask, "Declaration of Compliance", true, objSelection))
            {
                Call(frmSelection, "btnContinue_Click", null, EventArgs.Empty);
            }

            Assert.Same(objSelection, frmTask.objSelection);
            // The declaration grid reads the selected company from the database as it opens.
            AssertDatabaseReported();
        }

        [Fact]
        public void RetrieveStagingDatesAndPensionPlaypen_ReadEachSelectedCompany_FromTheDatabase()
        {
            clsSelectionGlobalAutoEnrolmentReport objSelection = new clsSelectionGlobalAutoEnrolmentReport();
            objSelection.intCompanyPKs = new[] { 5 };
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            using (frmRetrieveStagingDates frmRetrieve = new frmRetrieveStagingDates { objSelection = objSelection })
            using (frmPensionPlaypenSubmission frmPlaypen = new frmPensionPlaypenSubmission { objSelection = objSelection })
            {
                Assert.Throws<SqlException>(() => frmRetrieve.RetrieveStagingDates(false, ref lsBLLMessage));
                Assert.Throws<SqlException>(() => frmPlaypen.SubmitToPensionPlaypen(ref lsBLLMessage));
            }
        }

        [Fact]
        public void CreateContact_TakesItsTypeByName_AndSavesThroughTheDatabase()
        {
            using (frmCreateContact frmContact = new frmCreateContact("Auto Enrolment", 5))
            {
                Assert.Equal(ContactType.AutoEnrolment, frmContact.enmContactType);
                Assert.Equal(ContactType.Primary, frmCreateContact.GetContactType("Primary"));
                Assert.Throws<SqlException>(() => frmContact.SaveContact());
            }
        }

        [Fact]
        public void CompanyContacts_AreReadFromTheDatabase()
        {
            using (frmCompanyContacts frmContacts = new frmCompanyContacts(5))
            {
                Assert.False(frmContacts.PopulateCompanyContacts());
            }
            AssertDatabaseReported();
        }

        [Fact]
        public void AESetupWizard_NeedsASchemeChosen_AndReadsTheSchemesFromTheDatabase()
        {
            using (frmAESetupWizard frmWizard = new frmAESetupWizard(5, new dstCompany.tblCompanyDataTable().NewtblCompanyRow(), null))
            {
                Assert.False(frmWizard.SaveSetup());
                Assert.Throws<SqlException>(() => frmWizard.PopulatePensionFunds());
            }
        }
    }
}
