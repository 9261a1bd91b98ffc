/*
 * Sets the captions and the left-to-right order of the columns in a Windows Forms grid that shows
 * declaration-of-compliance data: one employer per row, with its senior contact, address, up to
 * four PAYE references, up to three pension schemes and worker counts. The first pass sets header
 * text and the second pass sets display positions 1 through 67. Both passes find grid columns by
 * the column names of the typed data table, so the grid's columns must be named after those table
 * columns. Two columns, "Pension scheme type (1)" and "Other workers", are found by literal name
 * instead. The static using directive lets the nested table type be named without its containing
 * dataset class.
 */
namespace NORMEVEX 
{
    using System.Windows.Forms;
    using static DORVAVO.Datasets.Extended.dstxDeclarationOfCompliance;

    

    public partial class clsDataGridView
    {
        /// <summary>
        /// Only presentation changes here: no rows are read and nothing is bound. The table
        /// argument supplies column names only. Every column named below must exist in the grid.
        /// The string indexer of the grid's column collection returns null for an unknown name, so
        /// a missing column throws NullReferenceException partway through, and the captions or
        /// positions already set stay applied. The grid also needs at least 68 columns, because a
        /// DisplayIndex must be below the column count and the highest one assigned is 67.
        /// </summary>
        private void SetDeclarationOfComplianceColumnHeaders(DataGridView vdgvControl, vwDeclarationOfComplianceDataTable vdtDeclarationOfCompliance)
        {

            // Caption pass. Each assignment touches only its own column, so the order of these
            // lines does not affect the result. The strings are the text users see in the header
            // row.
            dgvControl.Columns[vdtDeclarationOfCompliance.strCompanyNameColumn.ColumnName].HeaderText = "Employer Name";
            dgvControl.Columns[vdtDeclarationOfCompliance.strMiraRexLetterCodeColumn.ColumnName].HeaderText = "Letter Code";
            dgvControl.Columns[vdtDeclarationOfCompliance.strCompaniesHouseNumberColumn.ColumnName].HeaderText = "Companies House Number";
            dgvControl.Columns[vdtDeclarationOfCompliance.strIndustrialAndProvidentSocietyNumberColumn.ColumnName].HeaderText = "Industrial and Provident Society Number";
            dgvControl.Columns[vdtDeclarationOfCompliance.strRegisteredCharityNumberColumn.ColumnName].HeaderText = "Registered Charity Number";
            dgvControl.Columns[vdtDeclarationOfCompliance.strVATNoColumn.ColumnName].HeaderText = "VAT Registration Number";
            // The table's primary contact fields are presented as the employer's senior contact,
            // from title through email address.
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactTitleColumn.ColumnName].HeaderText = "Employer senior contact title";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactForenamesColumn.ColumnName].HeaderText = "Employer senior contact first name";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactSurnameColumn.ColumnName].HeaderText = "Employer senior contact last name";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactJobTitleColumn.ColumnName].HeaderText = "Employer senior contact job title";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactEmailPreferredColumn.ColumnName].HeaderText = "Employer senior contact email preferred";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactWorkEmailAddressColumn.ColumnName].HeaderText = "Employer senior contact email address";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactAddress1Column.ColumnName].HeaderText = "Employer Address Line 1";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactAddress2Column.ColumnName].HeaderText = "Employer Address Line 2";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactAddress3Column.ColumnName].HeaderText = "Employer Address Line 3";
            // The fourth address line is captioned as the city rather than as a fourth line; the
            // provider addresses below follow the same pattern.
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactAddress4Column.ColumnName].HeaderText = "Employer City";
            dgvControl.Columns[vdtDeclarationOfCompliance.strEmployerCountyColumn.ColumnName].HeaderText = "Employer County";
            dgvControl.Columns[vdtDeclarationOfCompliance.strEmployerCountryColumn.ColumnName].HeaderText = "Employer Country";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactPostCodeColumn.ColumnName].HeaderText = "Employer Postcode";
            // The four PAYE reference columns are told apart only by the number in brackets at the
            // end of the caption.
            dgvControl.Columns[vdtDeclarationOfCompliance.strPAYERefColumn.ColumnName].HeaderText = "PAYE scheme reference (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPAYERef2Column.ColumnName].HeaderText = "PAYE scheme reference (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPAYERef3Column.ColumnName].HeaderText = "PAYE scheme reference (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPAYERef4Column.ColumnName].HeaderText = "PAYE scheme reference (4)";
            // Scheme (1) draws on differently named table columns (strSchemeRef, strBeneficiary*,
            // strPensionFundName, strPensionSchemeRegistryNumber,
            // lngNumberOfEligibleJobholdersOnStaging) from schemes (2) and (3). When one field is
            // changed across all three schemes, match the columns by caption suffix, not by column
            // name. Scheme (1)'s type column gets no caption here.
            dgvControl.Columns[vdtDeclarationOfCompliance.strSchemeRefColumn.ColumnName].HeaderText = "EPSR or Unique Employer NEST ID scheme (1)";
            // The beneficiary columns are captioned as scheme (1)'s provider, with postcode listed
            // before the address lines, unlike the employer block.
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryColumn.ColumnName].HeaderText = "Name of pension scheme provider (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryPostcodeColumn.ColumnName].HeaderText = "Pension scheme provider postcode (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryAddress1Column.ColumnName].HeaderText = "Pension scheme provider address line 1 (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryAddress2Column.ColumnName].HeaderText = "Pension scheme provider address line 2 (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryAddress3Column.ColumnName].HeaderText = "Pension scheme provider address line 3 (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryAddress4Column.ColumnName].HeaderText = "Pension scheme provider city (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryCountyColumn.ColumnName].HeaderText = "Pension scheme provider county (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryCountryColumn.ColumnName].HeaderText = "Pension scheme provider country (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionFundNameColumn.ColumnName].HeaderText = "Pension scheme name (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeRegistryNumberColumn.ColumnName].HeaderText = "PSR (1)";
            dgvControl.Columns[vdtDeclarationOfCompliance.lngNumberOfEligibleJobholdersOnStagingColumn.ColumnName].HeaderText = "Number of eligible jobholders enrolled into Pension Scheme (1)";
            // Scheme (2) repeats scheme (1)'s captions in the same field order, from type through
            // eligible jobholder count, ending each with "(2)".
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeType2Column.ColumnName].HeaderText = "Pension scheme type (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeReference2Column.ColumnName].HeaderText = "EPSR or Unique Employer NEST ID scheme (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeProvider2Column.ColumnName].HeaderText = "Name of pension scheme provider (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemePostcode2Column.ColumnName].HeaderText = "Pension scheme provider postcode (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme2Address1Column.ColumnName].HeaderText = "Pension scheme provider address line 1 (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme2Address2Column.ColumnName].HeaderText = "Pension scheme provider address line 2 (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme2Address3Column.ColumnName].HeaderText = "Pension scheme provider address line 3 (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme2Address4Column.ColumnName].HeaderText = "Pension scheme provider city (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeCounty2Column.ColumnName].HeaderText = "Pension scheme provider county (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeCountry2Column.ColumnName].HeaderText = "Pension scheme provider country (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeName2Column.ColumnName].HeaderText = "Pension scheme name (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeRegistryNumber2Column.ColumnName].HeaderText = "PSR (2)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strNumberOfEligibleJobholders2Column.ColumnName].HeaderText = "Number of eligible jobholders enrolled into Pension Scheme (2)";
            // Scheme (3) repeats the same thirteen captions, ending each with "(3)".
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeType3Column.ColumnName].HeaderText = "Pension scheme type (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeReference3Column.ColumnName].HeaderText = "EPSR or Unique Employer NEST ID scheme (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeProvider3Column.ColumnName].HeaderText = "Name of pension scheme provider (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemePostcode3Column.ColumnName].HeaderText = "Pension scheme provider postcode (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme3Address1Column.ColumnName].HeaderText = "Pension scheme provider address line 1 (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme3Address2Column.ColumnName].HeaderText = "Pension scheme provider address line 2 (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme3Address3Column.ColumnName].HeaderText = "Pension scheme provider address line 3 (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme3Address4Column.ColumnName].HeaderText = "Pension scheme provider city (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeCounty3Column.ColumnName].HeaderText = "Pension scheme provider county (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeCountry3Column.ColumnName].HeaderText = "Pension scheme provider country (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeName3Column.ColumnName].HeaderText = "Pension scheme name (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeRegistryNumber3Column.ColumnName].HeaderText = "PSR (3)";
            dgvControl.Columns[vdtDeclarationOfCompliance.strNumberOfEligibleJobholders3Column.ColumnName].HeaderText = "Number of eligible jobholders enrolled into Pension Scheme (3)";
            // The last four captions cover the worker counts and the deferral date. The "Other
            // workers" column sits among them in display order but gets no caption in this method.
            dgvControl.Columns[vdtDeclarationOfCompliance.lngNumberOfEmployeesOnStagingColumn.ColumnName].HeaderText = "Total number of workers";
            dgvControl.Columns[vdtDeclarationOfCompliance.lngNumberOfExistingSchemeMembersOnStagingColumn.ColumnName].HeaderText = "Workers already in a qualifying scheme";
            dgvControl.Columns[vdtDeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnStagingColumn.ColumnName].HeaderText = "Eligible jobholders subject to transitional period";
            dgvControl.Columns[vdtDeclarationOfCompliance.dtmMaxPostponementDateColumn.ColumnName].HeaderText = "Deferral date";

            // Position pass. Setting DisplayIndex moves other columns to make room. Moving a
            // column from slot 20 to slot 5, for example, pushes the columns at slots 5 to 19 one
            // place right. Because slots are assigned in ascending order from 1, each move shifts
            // only columns not yet placed, and earlier placements hold. That holds as long as no
            // named column starts at slot 0, which this method never assigns. Reordering these
            // lines can change the final layout.
            dgvControl.Columns[vdtDeclarationOfCompliance.strCompanyNameColumn.ColumnName].DisplayIndex = 1;
            dgvControl.Columns[vdtDeclarationOfCompliance.strMiraRexLetterCodeColumn.ColumnName].DisplayIndex = 2;
            dgvControl.Columns[vdtDeclarationOfCompliance.strCompaniesHouseNumberColumn.ColumnName].DisplayIndex = 3;
            dgvControl.Columns[vdtDeclarationOfCompliance.strIndustrialAndProvidentSocietyNumberColumn.ColumnName].DisplayIndex = 4;
            dgvControl.Columns[vdtDeclarationOfCompliance.strRegisteredCharityNumberColumn.ColumnName].DisplayIndex = 5;
            dgvControl.Columns[vdtDeclarationOfCompliance.strVATNoColumn.ColumnName].DisplayIndex = 6;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactTitleColumn.ColumnName].DisplayIndex = 7;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactForenamesColumn.ColumnName].DisplayIndex = 8;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactSurnameColumn.ColumnName].DisplayIndex = 9;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactJobTitleColumn.ColumnName].DisplayIndex = 10;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactEmailPreferredColumn.ColumnName].DisplayIndex = 11;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactWorkEmailAddressColumn.ColumnName].DisplayIndex = 12;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactAddress1Column.ColumnName].DisplayIndex = 13;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactAddress2Column.ColumnName].DisplayIndex = 14;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactAddress3Column.ColumnName].DisplayIndex = 15;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactAddress4Column.ColumnName].DisplayIndex = 16;
            dgvControl.Columns[vdtDeclarationOfCompliance.strEmployerCountyColumn.ColumnName].DisplayIndex = 17;
            dgvControl.Columns[vdtDeclarationOfCompliance.strEmployerCountryColumn.ColumnName].DisplayIndex = 18;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPrimaryContactPostCodeColumn.ColumnName].DisplayIndex = 19;
            // The four PAYE references take slots 20 to 23, directly after the employer postcode
            // at 19.
            dgvControl.Columns[vdtDeclarationOfCompliance.strPAYERefColumn.ColumnName].DisplayIndex = 20;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPAYERef2Column.ColumnName].DisplayIndex = 21;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPAYERef3Column.ColumnName].DisplayIndex = 22;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPAYERef4Column.ColumnName].DisplayIndex = 23;

            // This column is looked up by its literal name, so a grid column with exactly this
            // Name must exist. Slot 24 places it ahead of scheme (1)'s reference, so every scheme
            // block starts with its type. Each block spans 13 slots, and scheme n's type lands at
            // 24 + 13 × (n − 1): for example, 24 + 13 × 2 = 50 for scheme (3).
            dgvControl.Columns["Pension scheme type (1)"].DisplayIndex = 24;
            dgvControl.Columns[vdtDeclarationOfCompliance.strSchemeRefColumn.ColumnName].DisplayIndex = 25;
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryColumn.ColumnName].DisplayIndex = 26;
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryPostcodeColumn.ColumnName].DisplayIndex = 27;
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryAddress1Column.ColumnName].DisplayIndex = 28;
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryAddress2Column.ColumnName].DisplayIndex = 29;
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryAddress3Column.ColumnName].DisplayIndex = 30;
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryAddress4Column.ColumnName].DisplayIndex = 31;
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryCountyColumn.ColumnName].DisplayIndex = 32;
            dgvControl.Columns[vdtDeclarationOfCompliance.strBeneficiaryCountryColumn.ColumnName].DisplayIndex = 33;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionFundNameColumn.ColumnName].DisplayIndex = 34;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeRegistryNumberColumn.ColumnName].DisplayIndex = 35;
            // The eligible jobholder count closes scheme (1) at slot 36. Slots 24 to 36 make up
            // its 13 positions.
            dgvControl.Columns[vdtDeclarationOfCompliance.lngNumberOfEligibleJobholdersOnStagingColumn.ColumnName].DisplayIndex = 36;

            // Scheme (2) occupies slots 37 to 49, in the same field order as scheme (1).
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeType2Column.ColumnName].DisplayIndex = 37;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeReference2Column.ColumnName].DisplayIndex = 38;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeProvider2Column.ColumnName].DisplayIndex = 39;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemePostcode2Column.ColumnName].DisplayIndex = 40;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme2Address1Column.ColumnName].DisplayIndex = 41;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme2Address2Column.ColumnName].DisplayIndex = 42;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme2Address3Column.ColumnName].DisplayIndex = 43;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme2Address4Column.ColumnName].DisplayIndex = 44;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeCounty2Column.ColumnName].DisplayIndex = 45;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeCountry2Column.ColumnName].DisplayIndex = 46;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeName2Column.ColumnName].DisplayIndex = 47;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeRegistryNumber2Column.ColumnName].DisplayIndex = 48;
            dgvControl.Columns[vdtDeclarationOfCompliance.strNumberOfEligibleJobholders2Column.ColumnName].DisplayIndex = 49;

            // Scheme (3) occupies slots 50 to 62, in the same field order again.
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeType3Column.ColumnName].DisplayIndex = 50;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeReference3Column.ColumnName].DisplayIndex = 51;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeProvider3Column.ColumnName].DisplayIndex = 52;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemePostcode3Column.ColumnName].DisplayIndex = 53;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme3Address1Column.ColumnName].DisplayIndex = 54;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme3Address2Column.ColumnName].DisplayIndex = 55;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme3Address3Column.ColumnName].DisplayIndex = 56;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionScheme3Address4Column.ColumnName].DisplayIndex = 57;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeCounty3Column.ColumnName].DisplayIndex = 58;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeCountry3Column.ColumnName].DisplayIndex = 59;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeName3Column.ColumnName].DisplayIndex = 60;
            dgvControl.Columns[vdtDeclarationOfCompliance.strPensionSchemeRegistryNumber3Column.ColumnName].DisplayIndex = 61;
            dgvControl.Columns[vdtDeclarationOfCompliance.strNumberOfEligibleJobholders3Column.ColumnName].DisplayIndex = 62;

            // The worker totals take slots 63 to 65, after all three scheme blocks.
            dgvControl.Columns[vdtDeclarationOfCompliance.lngNumberOfEmployeesOnStagingColumn.ColumnName].DisplayIndex = 63;
            dgvControl.Columns[vdtDeclarationOfCompliance.lngNumberOfExistingSchemeMembersOnStagingColumn.ColumnName].DisplayIndex = 64;
            dgvControl.Columns[vdtDeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnStagingColumn.ColumnName].DisplayIndex = 65;
            // This column is also found by literal name and must exist under exactly that Name. It
            // goes at slot 66, between the transitional-period count and the deferral date.
            dgvControl.Columns["Other workers"].DisplayIndex = 66;
            // The deferral date takes the last slot, 67. With the ascending moves described above,
            // any grid column not named in this method ends up at slot 0 or after slot 67.
            dgvControl.Columns[vdtDeclarationOfCompliance.dtmMaxPostponementDateColumn.ColumnName].DisplayIndex = 67;
        }

    }
}
