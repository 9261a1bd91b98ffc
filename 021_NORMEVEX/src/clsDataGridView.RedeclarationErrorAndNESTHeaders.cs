/*
 * Sets up DataGridView columns for several grids: captions, left-to-right display order and hidden
 * columns, and in two places extra text columns filled from enum codes. Two methods only relabel
 * and reorder the columns of a grid that is already populated. They find columns mostly through
 * the typed DataTable column names, and in a few places by literal names that must already exist.
 * The NEST pending-responses method also walks the grid rows and writes readable submission type
 * and status text. CreatePensionProviderAPISubmissionColumns instead works on the DataTable
 * itself, adding Status, Destination and File Type columns and building each row's strXMLPath
 * through clsAudit.
 */
using System.Linq.Expressions;
using System.Windows.Forms;
using BRASAVEL;
using DORVAVO.Datasets.Extended;
using GalneRen.Generic;
using GalneRen.Pensions;
using System;
using System.Data;
using GalneRen.Payroll;
using GalneRen.Pensions.Enums;
using GalneRen.Pensions.EnumConversion;

namespace NORMEVEX
{
    public partial class clsDataGridView
    {
        /// <summary>
        /// Gives the redeclaration-of-compliance grid (dgvControl) readable captions and a fixed
        /// column order. Every column is looked up by name, so the grid must hold a column for each
        /// typed table column used here, plus the two literal ones, "Pension scheme type (1)" and
        /// "Other workers". Any missing name makes its line throw. The suffixes (1), (2) and (3)
        /// keep the captions of the three pension scheme blocks distinct.
        /// </summary>
        private void SetRedeclarationOfComplianceColumnHeaders(DataGridView vdgvControl,
            dstxRedeclarationOfCompliance.vwRedeclarationOfComplianceDataTable vdtRedeclarationOfCompliance)
        {
            // Column names are taken from the typed table's column objects, so renaming a table
            // column keeps these lookups in step with the table.
            dgvControl.Columns[vdtRedeclarationOfCompliance.strCompanyNameColumn.ColumnName].HeaderText =
                "Employer Name";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strMiraRexLetterCodeColumn.ColumnName].HeaderText =
                "Letter Code";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strCompaniesHouseNumberColumn.ColumnName].HeaderText =
                "Companies House Number";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strIndustrialAndProvidentSocietyNumberColumn.ColumnName]
                .HeaderText = "Industrial and Provident Society Number";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strRegisteredCharityNumberColumn.ColumnName].HeaderText =
                "Registered Charity Number";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strVATNoColumn.ColumnName].HeaderText =
                "VAT Registration Number";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactTitleColumn.ColumnName].HeaderText =
                "Employer senior contact title";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactForenamesColumn.ColumnName]
                .HeaderText = "Employer senior contact first name";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactSurnameColumn.ColumnName].HeaderText =
                "Employer senior contact last name";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactJobTitleColumn.ColumnName].HeaderText =
                "Employer senior contact job title";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactEmailPreferredColumn.ColumnName]
                .HeaderText = "Employer senior contact email preferred";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactWorkEmailAddressColumn.ColumnName].HeaderText =
                "Employer senior contact email address";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactAddress1Column.ColumnName]
                .HeaderText = "Employer Address Line 1";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactAddress2Column.ColumnName]
                .HeaderText = "Employer Address Line 2";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactAddress3Column.ColumnName]
                .HeaderText = "Employer Address Line 3";
            // The fourth address line of the employer contact is captioned as the city; the
            // provider address blocks below follow the same pattern with their Address4 columns.
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactAddress4Column.ColumnName]
                .HeaderText = "Employer City";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strEmployerCountyColumn.ColumnName].HeaderText =
                "Employer County";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strEmployerCountryColumn.ColumnName].HeaderText =
                "Employer Country";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactPostCodeColumn.ColumnName]
                .HeaderText = "Employer Postcode";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPAYERefColumn.ColumnName]
                .HeaderText = "PAYE scheme reference (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPAYERef2Column.ColumnName]
                .HeaderText = "PAYE scheme reference (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPAYERef3Column.ColumnName]
                .HeaderText = "PAYE scheme reference (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPAYERef4Column.ColumnName]
                .HeaderText = "PAYE scheme reference (4)";
            // Block (1) draws on strSchemeRef, the strBeneficiary columns, strPensionFundName and
            // the lng re-enrolment count. Blocks (2) and (3) use the strPensionScheme columns with
            // a 2 or 3 suffix, and their captions line up entry for entry with block (1).
            dgvControl.Columns[vdtRedeclarationOfCompliance.strSchemeRefColumn.ColumnName].HeaderText =
                "EPSR or Unique Employer NEST ID scheme (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryColumn.ColumnName]
                .HeaderText = "Name of pension scheme provider (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryPostcodeColumn.ColumnName]
                .HeaderText = "Pension scheme provider postcode (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryAddress1Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 1 (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryAddress2Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 2 (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryAddress3Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 3 (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryAddress4Column.ColumnName]
                .HeaderText = "Pension scheme provider city (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryCountyColumn.ColumnName]
                .HeaderText = "Pension scheme provider county (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryCountryColumn.ColumnName]
                .HeaderText = "Pension scheme provider country (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionFundNameColumn.ColumnName]
                .HeaderText = "Pension scheme name (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeRegistryNumberColumn.ColumnName]
                .HeaderText = "PSR (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.lngNumberOfEligibleJobholdersOnReenrolmentColumn.ColumnName]
                .HeaderText = "Number of eligible jobholders re-enrolled into Pension Scheme (1)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeType2Column.ColumnName]
                .HeaderText = "Pension scheme type (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeReference2Column.ColumnName]
                .HeaderText = "EPSR or Unique Employer NEST ID scheme (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeProvider2Column.ColumnName]
                .HeaderText = "Name of pension scheme provider (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemePostcode2Column.ColumnName]
                .HeaderText = "Pension scheme provider postcode (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme2Address1Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 1 (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme2Address2Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 2 (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme2Address3Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 3 (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme2Address4Column.ColumnName]
                .HeaderText = "Pension scheme provider city (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeCounty2Column.ColumnName]
                .HeaderText = "Pension scheme provider county (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeCountry2Column.ColumnName]
                .HeaderText = "Pension scheme provider country (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeName2Column.ColumnName]
                .HeaderText = "Pension scheme name (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeRegistryNumber2Column.ColumnName]
                .HeaderText = "PSR (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strNumberOfEligibleJobholders2Column.ColumnName]
                .HeaderText = "Number of eligible jobholders re-enrolled into Pension Scheme (2)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeType3Column.ColumnName]
                .HeaderText = "Pension scheme type (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeReference3Column.ColumnName]
                .HeaderText = "EPSR or Unique Employer NEST ID scheme (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeProvider3Column.ColumnName]
                .HeaderText = "Name of pension scheme provider (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemePostcode3Column.ColumnName]
                .HeaderText = "Pension scheme provider postcode (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme3Address1Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 1 (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme3Address2Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 2 (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme3Address3Column.ColumnName]
                .HeaderText = "Pension scheme provider address line 3 (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme3Address4Column.ColumnName]
                .HeaderText = "Pension scheme provider city (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeCounty3Column.ColumnName]
                .HeaderText = "Pension scheme provider county (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeCountry3Column.ColumnName]
                .HeaderText = "Pension scheme provider country (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeName3Column.ColumnName]
                .HeaderText = "Pension scheme name (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeRegistryNumber3Column.ColumnName]
                .HeaderText = "PSR (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.strNumberOfEligibleJobholders3Column.ColumnName]
                .HeaderText = "Number of eligible jobholders re-enrolled into Pension Scheme (3)";
            dgvControl.Columns[vdtRedeclarationOfCompliance.lngNumberOfEmployeesOnReenrolmentColumn.ColumnName]
                .HeaderText = "Total number of workers";
            dgvControl
                .Columns[vdtRedeclarationOfCompliance.lngNumberOfWorkersInQualifyingSchemeOnReenrolmentColumn.
                ColumnName].HeaderText = "Workers already in a qualifying scheme";
            dgvControl
                .Columns[vdtRedeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnReenrolmentColumn.ColumnName].
                HeaderText = "Eligible jobholders subject to transitional period";
            dgvControl.Columns[vdtRedeclarationOfCompliance.dtmReEnrolmentDateColumn.ColumnName].HeaderText =
                "Auto re-enrolment date";

            //Sort Columns
            dgvControl.Columns[vdtRedeclarationOfCompliance.strCompanyNameColumn.ColumnName].DisplayIndex = 1;
            // DisplayIndex must lie between 0 and the column count minus one, or the setter throws
            // ArgumentOutOfRangeException. The highest value used, 67, means the grid needs at
            // least 68 columns. Position 0 is never assigned here, so whichever column is moved
            // there ends up leftmost.
            dgvControl.Columns[vdtRedeclarationOfCompliance.strMiraRexLetterCodeColumn.ColumnName].DisplayIndex
                = 2;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strCompaniesHouseNumberColumn.ColumnName].DisplayIndex = 3;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strIndustrialAndProvidentSocietyNumberColumn.ColumnName].DisplayIndex = 4;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strRegisteredCharityNumberColumn.ColumnName].DisplayIndex = 5;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strVATNoColumn.ColumnName].DisplayIndex = 6;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactTitleColumn.ColumnName].DisplayIndex = 7;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactForenamesColumn.ColumnName].DisplayIndex =
                8;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactSurnameColumn.ColumnName].DisplayIndex = 9;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactJobTitleColumn.ColumnName].DisplayIndex =
                10;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactEmailPreferredColumn.ColumnName].DisplayIndex
                = 11;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactWorkEmailAddressColumn.ColumnName].DisplayIndex = 12;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactAddress1Column.ColumnName].DisplayIndex =
                13;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactAddress2Column.ColumnName].DisplayIndex =
                14;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactAddress3Column.ColumnName].DisplayIndex =
                15;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactAddress4Column.ColumnName].DisplayIndex =
                16;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strEmployerCountyColumn.ColumnName].DisplayIndex = 17;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strEmployerCountryColumn.ColumnName].DisplayIndex = 18;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPrimaryContactPostCodeColumn.ColumnName].DisplayIndex =
                19;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPAYERefColumn.ColumnName].DisplayIndex = 20;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPAYERef2Column.ColumnName].DisplayIndex = 21;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPAYERef3Column.ColumnName].DisplayIndex = 22;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPAYERef4Column.ColumnName].DisplayIndex = 23;
            // Found by its literal name rather than through the typed table, so a grid column
            // named exactly "Pension scheme type (1)" must exist. It sits between the PAYE
            // references and the first scheme reference, matching where the type columns of blocks
            // (2) and (3) sit.
            dgvControl.Columns["Pension scheme type (1)"].DisplayIndex = 24;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strSchemeRefColumn.ColumnName].DisplayIndex = 25;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryColumn.ColumnName].DisplayIndex = 26;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryPostcodeColumn.ColumnName].DisplayIndex = 27;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryAddress1Column.ColumnName].DisplayIndex = 28;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryAddress2Column.ColumnName].DisplayIndex = 29;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryAddress3Column.ColumnName].DisplayIndex = 30;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryAddress4Column.ColumnName].DisplayIndex = 31;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryCountyColumn.ColumnName].DisplayIndex = 32;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strBeneficiaryCountryColumn.ColumnName].DisplayIndex = 33;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionFundNameColumn.ColumnName].DisplayIndex = 34;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeRegistryNumberColumn.ColumnName].DisplayIndex = 35;
            dgvControl.Columns[vdtRedeclarationOfCompliance.lngNumberOfEligibleJobholdersOnReenrolmentColumn.ColumnName].DisplayIndex
                = 36;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeType2Column.ColumnName].DisplayIndex = 37;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeReference2Column.ColumnName].DisplayIndex =
                38;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeProvider2Column.ColumnName].DisplayIndex =
                39;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemePostcode2Column.ColumnName].DisplayIndex =
                40;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme2Address1Column.ColumnName].DisplayIndex =
                41;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme2Address2Column.ColumnName].DisplayIndex =
                42;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme2Address3Column.ColumnName].DisplayIndex =
                43;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme2Address4Column.ColumnName].DisplayIndex =
                44;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeCounty2Column.ColumnName].DisplayIndex = 45;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeCountry2Column.ColumnName].DisplayIndex =
                46;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeName2Column.ColumnName].DisplayIndex = 47;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeRegistryNumber2Column.ColumnName].DisplayIndex
                = 48;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strNumberOfEligibleJobholders2Column.ColumnName].DisplayIndex
                = 49;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeType3Column.ColumnName].DisplayIndex = 50;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeReference3Column.ColumnName].DisplayIndex =
                51;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeProvider3Column.ColumnName].DisplayIndex =
                52;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemePostcode3Column.ColumnName].DisplayIndex =
                53;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme3Address1Column.ColumnName].DisplayIndex =
                54;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme3Address2Column.ColumnName].DisplayIndex =
                55;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme3Address3Column.ColumnName].DisplayIndex =
                56;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionScheme3Address4Column.ColumnName].DisplayIndex =
                57;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeCounty3Column.ColumnName].DisplayIndex = 58;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeCountry3Column.ColumnName].DisplayIndex =
                59;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeName3Column.ColumnName].DisplayIndex = 60;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strPensionSchemeRegistryNumber3Column.ColumnName].DisplayIndex
                = 61;
            dgvControl.Columns[vdtRedeclarationOfCompliance.strNumberOfEligibleJobholders3Column.ColumnName].DisplayIndex
                = 62;
            dgvControl.Columns[vdtRedeclarationOfCompliance.lngNumberOfEmployeesOnReenrolmentColumn.ColumnName]
                .DisplayIndex = 63;
            dgvControl
                .Columns[vdtRedeclarationOfCompliance.lngNumberOfWorkersInQualifyingSchemeOnReenrolmentColumn.ColumnName
                ].DisplayIndex = 64;
            dgvControl
                .Columns[vdtRedeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnReenrolmentColumn.ColumnName].
                DisplayIndex = 65;
            // Also looked up by literal name. It takes slot 66, between the transitional-period
            // count and the re-enrolment date, and gets no caption above, so its header stays as
            // the grid already shows it.
            dgvControl.Columns["Other workers"].DisplayIndex = 66;
            dgvControl.Columns[vdtRedeclarationOfCompliance.dtmReEnrolmentDateColumn.ColumnName].DisplayIndex =
                67;
        }

        /// <summary>
        /// Relabels the post-staging summary grid (dgvControl). The first four columns are found
        /// through the typed table. The last three are found by literal names and given that same
        /// text as caption, so grid columns with exactly those names must exist or the line throws.
        /// No column order is set here.
        /// </summary>
        private void SetCompanyAutoEnrolmentSummaryPostStagingHeaders(DataGridView vdgvControl,
            dstxAEPostStagingSummary.vwAEPostStagingSummaryDataTable vdtPostStagingSummary)
        {
            dgvControl.Columns[vdtPostStagingSummary.strCompanyNameColumn.ColumnName].HeaderText =
                "Company Name";
            dgvControl.Columns[vdtPostStagingSummary.strPensionFundNameColumn.ColumnName].HeaderText =
                "Default Pension Fund";
            dgvControl.Columns[vdtPostStagingSummary.lngCommsCountColumn.ColumnName].HeaderText =
                "Communications Due";
            dgvControl.Columns[vdtPostStagingSummary.lngSubmissionsCountColumn.ColumnName].HeaderText =
                "Submissions Pending";
            dgvControl.Columns["Last Synced"].HeaderText =
                "Last Synced";
            dgvControl.Columns["3 Year Anniversary"].HeaderText =
                "3 Year Anniversary";
            dgvControl.Columns["Re-enrolment Date"].HeaderText =
                "Re-enrolment Date";
        }

        /// <summary>
        /// Captions and orders the four message columns of a grid showing clsBLLMessage items,
        /// placing Type first, then Title, Description and Location. It returns true or throws; no
        /// path leaves the flag false.
        /// </summary>
        private bool SetBLLErrorColumnHeaders(DataGridView vdgvControl)
        {
            var blnSuccess = true;

            try
            {
                var strDataGridViewNameDescription = "";
                var strDataGridViewNameType = "";
                var strDataGridViewNameTitle = "";
                var strDataGridViewNameLocation = "";
                var clsString = new clsString();

                // Each column name is obtained by passing a property selector on clsBLLMessage to
                // clsString.GetPropertyNameFromObject, so the lookups are tied to those properties
                // rather than to hand-written strings.
                strDataGridViewNameDescription = clsString.GetPropertyNameFromObject<clsBLLMessage, string>(c => c.MessageDescription);
                strDataGridViewNameType = clsString.GetPropertyNameFromObject<clsBLLMessage, clsEnum.enmMessageType>(c => c.MessageType);
                strDataGridViewNameTitle = clsString.GetPropertyNameFromObject<clsBLLMessage, string>(c => c.MessageTitle);
                strDataGridViewNameLocation = clsString.GetPropertyNameFromObject<clsBLLMessage, string>(c => c.MessageLocation);

                dgvControl.Columns[strDataGridViewNameDescription].HeaderText = "Description";
                dgvControl.Columns[strDataGridViewNameType].HeaderText = "Type";
                dgvControl.Columns[strDataGridViewNameTitle].HeaderText = "Title";
                dgvControl.Columns[strDataGridViewNameLocation].HeaderText = "Location";

                // Display indices 0 to 3 are set one after another, so the grid needs at least
                // four columns for index 3 to be accepted.
                dgvControl.Columns[strDataGridViewNameType].DisplayIndex = 0;
                dgvControl.Columns[strDataGridViewNameTitle].DisplayIndex = 1;
                dgvControl.Columns[strDataGridViewNameDescription].DisplayIndex = 2;
                dgvControl.Columns[strDataGridViewNameLocation].DisplayIndex = 3;
            }
            catch (Exception exception)
            {
                // Any failure here, such as a missing column, reaches the caller as an exception.
                throw exception;
            }


            return blnSuccess;
        }

        /// <summary>
        /// Prepares the pending-responses grid. It hides the key and raw enum columns, captions and
        /// orders the visible ones, and fills the "Submission Type" and "Current Status" columns
        /// from the hidden enum codes, row by row. When the grid has no columns it does nothing. It
        /// returns true whenever it finishes.
        /// </summary>
        private bool SetNESTPendingResponsesColumnHeaders(DataGridView vdgvControl, dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable dtNestTransactionByStatus)
        {
            bool blnSuccess = true;
            
            GalneRen.Pensions.EnumConversion.clsEnumConversion enumConversion =
                new GalneRen.Pensions.EnumConversion.clsEnumConversion();

            // Declared once and passed by ref to the converters, so each row receives whatever
            // text the converter leaves in these variables for that row.
            string strSubmissionType = "";
            string strSubmissionStatus = "";


          
            // A grid with no columns would make every lookup below throw, so the whole setup is
            // skipped in that case.
            if (vdgvControl.Columns.Count > 0)
            {
     
                // The acknowledgement id, the two enum codes and the company key stay in the grid
                // so the row loop can read them, but the user does not see them.
                vdgvControl.Columns[dtNestTransactionByStatus.lngAcknowledgementIdColumn.ColumnName].Visible = false;
                vdgvControl.Columns[dtNestTransactionByStatus.lngenmWebApiMethodColumn.ColumnName].Visible  =false;
                vdgvControl.Columns[dtNestTransactionByStatus.lngenmStatusColumn.ColumnName].Visible = false;
                vdgvControl.Columns[dtNestTransactionByStatus.lngFKCompanyColumn.ColumnName].Visible = false;
       
               
                // Only the expected time column gets a new caption; the other visible columns keep
                // their existing headers.
                vdgvControl.Columns[dtNestTransactionByStatus.dtmExpectedCompletionTimeColumn.ColumnName].HeaderText = "Expected Response Time";

                // "Submission Type", "Current Status", "Submission Status" and
                // "dtmExpectedCompletionTime" are found by literal names, so the grid must already
                // carry columns with exactly those names.
                vdgvControl.Columns[dtNestTransactionByStatus.strCompanynameColumn.ColumnName].DisplayIndex = 1;
                vdgvControl.Columns["Submission Type"].DisplayIndex = 2;
                vdgvControl.Columns["Current Status"].DisplayIndex = 3;
                vdgvControl.Columns["dtmExpectedCompletionTime"].DisplayIndex = 4;
                vdgvControl.Columns["Submission Status"].DisplayIndex = 5;

                
                // Walks every row of dgvControl, turning the hidden enum codes into display text.
                foreach (DataGridViewRow row in dgvControl.Rows)
                {
                    // The cell value is unboxed straight to the enum type, so it must be boxed as
                    // that enum or as its underlying integer type. DBNull or a value of another
                    // numeric type throws InvalidCastException.
                    enumConversion.GetNESTSubmissionTypeFromEnum(
                        (GalneRen.Pensions.Enums.NESTSubmissionType)row.Cells["lngenmWebApiMethod"].Value,
                        ref strSubmissionType);

                    enumConversion.GetNESTSubmissionStatusFromEnum(
                        (GalneRen.Pensions.Enums.NESTSubmissionStatus)row.Cells["lngenmStatus"].Value,
                        ref strSubmissionStatus);

                    // The text written here comes from the two ref strings filled just above for
                    // this row.
                    row.Cells["Submission Type"].Value = strSubmissionType;
                    row.Cells["Current Status"].Value = strSubmissionStatus;

                }
                // Set after the row loop, this stops header clicks from sorting the grid by the
                // expected time column.
                vdgvControl.Columns[dtNestTransactionByStatus.dtmExpectedCompletionTimeColumn.ColumnName].SortMode =
                    DataGridViewColumnSortMode.NotSortable;

            }
          
        
            return blnSuccess;
        }

        /// <summary>
        /// Adds three text columns to the submission table and fills them, along with strXMLPath,
        /// for every row. Status, Destination and File Type come from enum codes. When
        /// lngenmDestination equals the NEST destination, NEST-specific conversions are used;
        /// otherwise the payroll and pension-sync conversions are used. It returns true or throws.
        /// </summary>
        private bool CreatePensionProviderAPISubmissionColumns(
            dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionDataTable dtPensionProviderAPISubmission)
        {
            var blnSuccess = true;

            // One clsAudit instance serves every row, building both the folder path and the file
            // name.
            GalneRen.Payroll.clsAudit clsAudit = new GalneRen.Payroll.clsAudit();

            // These strings are shared across rows and passed by ref to the converters and to the
            // clsAudit builders, so each row's values are whatever those calls last wrote into
            // them.
            string strAuditFilePath = "";
            string strAuditFilename = "";
            string strPayFrequency = "";

            GalneRen.Pensions.EnumConversion.clsEnumConversion enumConversionPension =
                new GalneRen.Pensions.EnumConversion.clsEnumConversion();
            GalneRen.Payroll.EnumConversion.clsEnumConversion enumConversionPayroll =
                new GalneRen.Payroll.EnumConversion.clsEnumConversion();

            string strStatus = "";
            string strDestination = "";
            string strFileType = "";

            // The three DataColumn objects are kept so that each row can be indexed by their
            // ColumnName after they are added.
            DataColumn dcStatus=new DataColumn();
            DataColumn dcDestination = new DataColumn();
            DataColumn dcFileType = new DataColumn();

          


            try
            {
             
               
                // Adding a column whose name already exists in the table throws
                // DuplicateNameException, so calling this method twice on the same table fails
                // here.
                dcStatus.ColumnName = "Status";
                dcStatus.DataType = typeof(string);
                dtPensionProviderAPISubmission.Columns.Add(dcStatus);

                dcDestination.ColumnName = "Destination";
                dcDestination.DataType = typeof(string);
                dtPensionProviderAPISubmission.Columns.Add(dcDestination);

                dcFileType.ColumnName = "File Type";
                dcFileType.DataType = typeof(string);
                dtPensionProviderAPISubmission.Columns.Add(dcFileType);

                GalneRen.Payroll.Enums.AuditSubCategory enmAuditSubCategory;
                // Each row is read as the view's typed row so its fields can be used directly. The
                // three new columns are written through the row indexer because the typed row
                // class has no properties for them.
                foreach (dstxPensionProviderAPISubmission.vwPensionProviderAPISubmissionRow dwrPensionProviderAPISubmission in dtPensionProviderAPISubmission.Rows)
                {

                    // lngenmDestination is compared with the integer value of the NEST
                    // destination; every other destination takes the else branch.
                    if (dwrPensionProviderAPISubmission.lngenmDestination == (int)GalneRen.Pensions.Enums.PensionSyncDestination.NEST)
                    {
                      
                        // For NEST rows the status code is read as a NESTSubmissionStatus, and the
                        // destination text is fixed to "NEST" instead of being converted.
                        enumConversionPension.GetNESTSubmissionStatusFromEnum(
                            (GalneRen.Pensions.Enums.NESTSubmissionStatus) dwrPensionProviderAPISubmission.lngenmStatus,
                            ref strStatus);

                        dwrPensionProviderAPISubmission[dcStatus.ColumnName] = strStatus;
                        dwrPensionProviderAPISubmission[dcDestination.ColumnName] = "NEST";
                      
                        // Only the Contributions submission type gives "Contributions"; every
                        // other type code, recognised or not, is shown as "Membership".
                        if (dwrPensionProviderAPISubmission.lngenmFilesubmissionType == (int)GalneRen.Pensions.Enums.NESTSubmissionType.Contributions)
                        {
                            strFileType = "Contributions";
                        }
                        else
                        {
                            strFileType = "Membership";
                        }

                        dwrPensionProviderAPISubmission[dcFileType.ColumnName] = strFileType;
                    }
                    else
                    {
                        // Non-NEST rows read the same status field as a payroll SubmissionStatus,
                        // so one number can map to different text depending on the destination.
                        enumConversionPayroll.GetSubmissionStatusFromEnum(
                            (GalneRen.Payroll.Enums.SubmissionStatus) dwrPensionProviderAPISubmission.lngenmStatus,
                            ref strStatus);

                        dwrPensionProviderAPISubmission[dcStatus.ColumnName] = strStatus;

                        // The destination code goes through Convert.ToInt32 and the file type is
                        // cast to PensionFileSubmissionType; each converted text is written to its
                        // new column.
                        enumConversionPension.GetPensionSyncDestinationFromEnum(
                            Convert.ToInt32(dwrPensionProviderAPISubmission.lngenmDestination), ref strDestination);
                        dwrPensionProviderAPISubmission[dcDestination.ColumnName] = strDestination;

                        enumConversionPension.GetPensionFileTypeFromEnum(
                            (GalneRen.Pensions.Enums.PensionFileSubmissionType)
                            dwrPensionProviderAPISubmission.lngenmFilesubmissionType, ref strFileType);
                        dwrPensionProviderAPISubmission[dcFileType.ColumnName] = strFileType;
                    }

                    // The sub-category is reset for each row before one of the two branches below
                    // sets it.
                    enmAuditSubCategory = 0;
                    // The sub-category is chosen from the Destination text just written, not from
                    // the code. NEST rows always match because their text was set literally above;
                    // other rows match only if the converter produced exactly "NEST".
                    if (dwrPensionProviderAPISubmission[dcDestination.ColumnName].ToString() == "NEST")
                    {
                        enmAuditSubCategory = GalneRen.Payroll.Enums.AuditSubCategory.NEST;
                        // Only the first character of the pay frequency is kept, so "Monthly"
                        // gives "M". An empty string would make Substring throw
                        // ArgumentOutOfRangeException.
                        strPayFrequency = dwrPensionProviderAPISubmission.strPayFrequency.Substring(0, 1);
                    }
                    else
                    {
                        // Pension-sync rows build their file name with an empty pay frequency.
                        enmAuditSubCategory = GalneRen.Payroll.Enums.AuditSubCategory.PensionSync;
                        strPayFrequency = "";
                    }



                    // Backslashes and forward slashes in the company name are replaced by spaces
                    // before it goes into a folder path, so "A/B Ltd" becomes "A B Ltd" and holds
                    // no path separator.
                    if (clsAudit.BuildSubmissionFolderPath(
                        dwrPensionProviderAPISubmission.strCompanyName.Replace("\\", " ").Replace("/", " "),
                        enmAuditSubCategory,
                        GalneRen.Payroll.Enums.AuditCategory.Pension, strFileType, ref strAuditFilePath))
                    {
                        // The filename is built only after the folder path succeeds. It uses the
                        // same cleaned company name, an Unsubmitted status, the tax period and the
                        // transaction key. If either builder returns false, strXMLPath keeps the
                        // value it was loaded with.
                        if
                        (clsAudit.BuildSubmissionFilename(
                            dwrPensionProviderAPISubmission.strCompanyName.Replace("\\", " ").Replace("/", " "), "",
                            enmAuditSubCategory,
                            GalneRen.Payroll.Enums.AuditCategory.Pension,
                            GalneRen.Payroll.Enums.SubmissionStatus.Unsubmitted, strPayFrequency,
                            dwrPensionProviderAPISubmission.lngTaxPeriod,
                            dwrPensionProviderAPISubmission.lngPKTransaction, ref strAuditFilename))
                        {
                            // Folder and file name are joined by plain concatenation, so any
                            // separator between them must already end the folder path.
                            dwrPensionProviderAPISubmission.strXMLPath = strAuditFilePath + strAuditFilename;

                        }
                    }

                }



            }
            catch (Exception exception)
            {
                // The flag is cleared, but the exception is thrown on, so the caller sees the
                // exception rather than a false result.
                blnSuccess = false;
                throw exception;
            }

            return blnSuccess;
        }
    }
}
