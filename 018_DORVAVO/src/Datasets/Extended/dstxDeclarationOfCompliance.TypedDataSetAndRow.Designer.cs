// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxDeclarationOfCompliance : global::System.Data.DataSet {
        private vwDeclarationOfComplianceDataTable tablevwDeclarationOfCompliance;

        public dstxDeclarationOfCompliance() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwDeclarationOfComplianceDataTable vwDeclarationOfCompliance { get { return this.tablevwDeclarationOfCompliance; } }

        public override global::System.Data.DataSet Clone() {
            dstxDeclarationOfCompliance cln = ((dstxDeclarationOfCompliance)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwDeclarationOfCompliance = ((vwDeclarationOfComplianceDataTable)(base.Tables["vwDeclarationOfCompliance"]));
            if ((this.tablevwDeclarationOfCompliance != null)) {
                this.tablevwDeclarationOfCompliance.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxDeclarationOfCompliance";
            this.tablevwDeclarationOfCompliance = new vwDeclarationOfComplianceDataTable();
            base.Tables.Add(this.tablevwDeclarationOfCompliance);
        }

        public partial class vwDeclarationOfComplianceDataTable {

            public vwDeclarationOfComplianceDataTable() {
                this.TableName = "vwDeclarationOfCompliance";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn lngPKPrimaryContactColumn { get { return this.columnlngPKPrimaryContact; } }
            public global::System.Data.DataColumn lngPKAutoEnrolmentContactColumn { get { return this.columnlngPKAutoEnrolmentContact; } }
            public global::System.Data.DataColumn lngPKPensionFundColumn { get { return this.columnlngPKPensionFund; } }
            public global::System.Data.DataColumn lngPKBeneficiaryColumn { get { return this.columnlngPKBeneficiary; } }
            public global::System.Data.DataColumn lngPKBeneficiaryTypeColumn { get { return this.columnlngPKBeneficiaryType; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strMiraRexLetterCodeColumn { get { return this.columnstrMiraRexLetterCode; } }
            public global::System.Data.DataColumn strCompaniesHouseNumberColumn { get { return this.columnstrCompaniesHouseNumber; } }
            public global::System.Data.DataColumn strIndustrialAndProvidentSocietyNumberColumn { get { return this.columnstrIndustrialAndProvidentSocietyNumber; } }
            public global::System.Data.DataColumn strRegisteredCharityNumberColumn { get { return this.columnstrRegisteredCharityNumber; } }
            public global::System.Data.DataColumn strVATNoColumn { get { return this.columnstrVATNo; } }
            public global::System.Data.DataColumn strPrimaryContactTitleColumn { get { return this.columnstrPrimaryContactTitle; } }
            public global::System.Data.DataColumn strPrimaryContactForenamesColumn { get { return this.columnstrPrimaryContactForenames; } }
            public global::System.Data.DataColumn strPrimaryContactSurnameColumn { get { return this.columnstrPrimaryContactSurname; } }
            public global::System.Data.DataColumn strPrimaryContactJobTitleColumn { get { return this.columnstrPrimaryContactJobTitle; } }
            public global::System.Data.DataColumn strPrimaryContactEmailPreferredColumn { get { return this.columnstrPrimaryContactEmailPreferred; } }
            public global::System.Data.DataColumn strPrimaryContactWorkEmailAddressColumn { get { return this.columnstrPrimaryContactWorkEmailAddress; } }
            public global::System.Data.DataColumn strPrimaryContactAddress1Column { get { return this.columnstrPrimaryContactAddress1; } }
            public global::System.Data.DataColumn strPrimaryContactAddress2Column { get { return this.columnstrPrimaryContactAddress2; } }
            public global::System.Data.DataColumn strPrimaryContactAddress3Column { get { return this.columnstrPrimaryContactAddress3; } }
            public global::System.Data.DataColumn strPrimaryContactAddress4Column { get { return this.columnstrPrimaryContactAddress4; } }
            public global::System.Data.DataColumn strEmployerCountyColumn { get { return this.columnstrEmployerCounty; } }
            public global::System.Data.DataColumn strEmployerCountryColumn { get { return this.columnstrEmployerCountry; } }
            public global::System.Data.DataColumn strPrimaryContactPostCodeColumn { get { return this.columnstrPrimaryContactPostCode; } }
            public global::System.Data.DataColumn strPAYERefColumn { get { return this.columnstrPAYERef; } }
            public global::System.Data.DataColumn strPAYERef2Column { get { return this.columnstrPAYERef2; } }
            public global::System.Data.DataColumn strPAYERef3Column { get { return this.columnstrPAYERef3; } }
            public global::System.Data.DataColumn strPAYERef4Column { get { return this.columnstrPAYERef4; } }
            public global::System.Data.DataColumn lngAEPensionTypeColumn { get { return this.columnlngAEPensionType; } }
            public global::System.Data.DataColumn strSchemeRefColumn { get { return this.columnstrSchemeRef; } }
            public global::System.Data.DataColumn strBeneficiaryColumn { get { return this.columnstrBeneficiary; } }
            public global::System.Data.DataColumn strBeneficiaryPostcodeColumn { get { return this.columnstrBeneficiaryPostcode; } }
            public global::System.Data.DataColumn strBeneficiaryAddress1Column { get { return this.columnstrBeneficiaryAddress1; } }
            public global::System.Data.DataColumn strBeneficiaryAddress2Column { get { return this.columnstrBeneficiaryAddress2; } }
            public global::System.Data.DataColumn strBeneficiaryAddress3Column { get { return this.columnstrBeneficiaryAddress3; } }
            public global::System.Data.DataColumn strBeneficiaryAddress4Column { get { return this.columnstrBeneficiaryAddress4; } }
            public global::System.Data.DataColumn strBeneficiaryCountyColumn { get { return this.columnstrBeneficiaryCounty; } }
            public global::System.Data.DataColumn strBeneficiaryCountryColumn { get { return this.columnstrBeneficiaryCountry; } }
            public global::System.Data.DataColumn strPensionFundNameColumn { get { return this.columnstrPensionFundName; } }
            public global::System.Data.DataColumn strPensionSchemeRegistryNumberColumn { get { return this.columnstrPensionSchemeRegistryNumber; } }
            public global::System.Data.DataColumn lngNumberOfEligibleJobholdersOnStagingColumn { get { return this.columnlngNumberOfEligibleJobholdersOnStaging; } }
            public global::System.Data.DataColumn strPensionSchemeType2Column { get { return this.columnstrPensionSchemeType2; } }
            public global::System.Data.DataColumn strPensionSchemeReference2Column { get { return this.columnstrPensionSchemeReference2; } }
            public global::System.Data.DataColumn strPensionSchemeProvider2Column { get { return this.columnstrPensionSchemeProvider2; } }
            public global::System.Data.DataColumn strPensionSchemePostcode2Column { get { return this.columnstrPensionSchemePostcode2; } }
            public global::System.Data.DataColumn strPensionScheme2Address1Column { get { return this.columnstrPensionScheme2Address1; } }
            public global::System.Data.DataColumn strPensionScheme2Address2Column { get { return this.columnstrPensionScheme2Address2; } }
            public global::System.Data.DataColumn strPensionScheme2Address3Column { get { return this.columnstrPensionScheme2Address3; } }
            public global::System.Data.DataColumn strPensionScheme2Address4Column { get { return this.columnstrPensionScheme2Address4; } }
            public global::System.Data.DataColumn strPensionSchemeCounty2Column { get { return this.columnstrPensionSchemeCounty2; } }
            public global::System.Data.DataColumn strPensionSchemeCountry2Column { get { return this.columnstrPensionSchemeCountry2; } }
            public global::System.Data.DataColumn strPensionSchemeName2Column { get { return this.columnstrPensionSchemeName2; } }
            public global::System.Data.DataColumn strPensionSchemeRegistryNumber2Column { get { return this.columnstrPensionSchemeRegistryNumber2; } }
            public global::System.Data.DataColumn strNumberOfEligibleJobholders2Column { get { return this.columnstrNumberOfEligibleJobholders2; } }
            public global::System.Data.DataColumn strPensionSchemeType3Column { get { return this.columnstrPensionSchemeType3; } }
            public global::System.Data.DataColumn strPensionSchemeReference3Column { get { return this.columnstrPensionSchemeReference3; } }
            public global::System.Data.DataColumn strPensionSchemeProvider3Column { get { return this.columnstrPensionSchemeProvider3; } }
            public global::System.Data.DataColumn strPensionSchemePostcode3Column { get { return this.columnstrPensionSchemePostcode3; } }
            public global::System.Data.DataColumn strPensionScheme3Address1Column { get { return this.columnstrPensionScheme3Address1; } }
            public global::System.Data.DataColumn strPensionScheme3Address2Column { get { return this.columnstrPensionScheme3Address2; } }
            public global::System.Data.DataColumn strPensionScheme3Address3Column { get { return this.columnstrPensionScheme3Address3; } }
            public global::System.Data.DataColumn strPensionScheme3Address4Column { get { return this.columnstrPensionScheme3Address4; } }
            public global::System.Data.DataColumn strPensionSchemeCounty3Column { get { return this.columnstrPensionSchemeCounty3; } }
            public global::System.Data.DataColumn strPensionSchemeCountry3Column { get { return this.columnstrPensionSchemeCountry3; } }
            public global::System.Data.DataColumn strPensionSchemeName3Column { get { return this.columnstrPensionSchemeName3; } }
            public global::System.Data.DataColumn strPensionSchemeRegistryNumber3Column { get { return this.columnstrPensionSchemeRegistryNumber3; } }
            public global::System.Data.DataColumn strNumberOfEligibleJobholders3Column { get { return this.columnstrNumberOfEligibleJobholders3; } }
            public global::System.Data.DataColumn lngNumberOfEmployeesOnStagingColumn { get { return this.columnlngNumberOfEmployeesOnStaging; } }
            public global::System.Data.DataColumn lngNumberOfExistingSchemeMembersOnStagingColumn { get { return this.columnlngNumberOfExistingSchemeMembersOnStaging; } }
            public global::System.Data.DataColumn lngNumberOfTransitionalPeriodAppliedOnStagingColumn { get { return this.columnlngNumberOfTransitionalPeriodAppliedOnStaging; } }
            public global::System.Data.DataColumn strOtherWorkersColumn { get { return this.columnstrOtherWorkers; } }
            public global::System.Data.DataColumn dtmMaxPostponementDateColumn { get { return this.columndtmMaxPostponementDate; } }

            public int Count { get { return this.Rows.Count; } }

            public vwDeclarationOfComplianceRow this[int index] { get { return ((vwDeclarationOfComplianceRow)(this.Rows[index])); } }

            public event vwDeclarationOfComplianceRowChangeEventHandler vwDeclarationOfComplianceRowDeleting;

            public event vwDeclarationOfComplianceRowChangeEventHandler vwDeclarationOfComplianceRowChanging;

            public event vwDeclarationOfComplianceRowChangeEventHandler vwDeclarationOfComplianceRowChanged;

            public event vwDeclarationOfComplianceRowChangeEventHandler vwDeclarationOfComplianceRowDeleted;

            public void AddvwDeclarationOfComplianceRow(vwDeclarationOfComplianceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwDeclarationOfComplianceDataTable cln = ((vwDeclarationOfComplianceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwDeclarationOfComplianceDataTable(); }
        }

        public partial class vwDeclarationOfComplianceRow : global::System.Data.DataRow {
            private vwDeclarationOfComplianceDataTable tablevwDeclarationOfCompliance;

            internal vwDeclarationOfComplianceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwDeclarationOfCompliance = ((vwDeclarationOfComplianceDataTable)(this.Table)); }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngPKCompanyColumn] = value; }
            }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngFKSectionColumn] = value; }
            }

            public int lngPKPrimaryContact {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngPKPrimaryContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPrimaryContact' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngPKPrimaryContactColumn] = value; }
            }

            public int lngPKAutoEnrolmentContact {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngPKAutoEnrolmentContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAutoEnrolmentContact' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngPKAutoEnrolmentContactColumn] = value; }
            }

            public int lngPKPensionFund {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngPKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFund' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngPKPensionFundColumn] = value; }
            }

            public int lngPKBeneficiary {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngPKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiary' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngPKBeneficiaryColumn] = value; }
            }

            public int lngPKBeneficiaryType {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngPKBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiaryType' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngPKBeneficiaryTypeColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strCompanyNameColumn] = value; }
            }

            public string strMiraRexLetterCode {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strMiraRexLetterCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMiraRexLetterCode' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strMiraRexLetterCodeColumn] = value; }
            }

            public string strCompaniesHouseNumber {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strCompaniesHouseNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompaniesHouseNumber' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strCompaniesHouseNumberColumn] = value; }
            }

            public string strIndustrialAndProvidentSocietyNumber {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strIndustrialAndProvidentSocietyNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIndustrialAndProvidentSocietyNumber' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strIndustrialAndProvidentSocietyNumberColumn] = value; }
            }

            public string strRegisteredCharityNumber {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strRegisteredCharityNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegisteredCharityNumber' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strRegisteredCharityNumberColumn] = value; }
            }

            public string strVATNo {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strVATNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVATNo' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strVATNoColumn] = value; }
            }

            public string strPrimaryContactTitle {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactTitle' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactTitleColumn] = value; }
            }

            public string strPrimaryContactForenames {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactForenames' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactForenamesColumn] = value; }
            }

            public string strPrimaryContactSurname {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactSurname' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactSurnameColumn] = value; }
            }

            public string strPrimaryContactJobTitle {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactJobTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactJobTitle' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactJobTitleColumn] = value; }
            }

            public string strPrimaryContactEmailPreferred {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactEmailPreferredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactEmailPreferred' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactEmailPreferredColumn] = value; }
            }

            public string strPrimaryContactWorkEmailAddress {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactWorkEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactWorkEmailAddress' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactWorkEmailAddressColumn] = value; }
            }

            public string strPrimaryContactAddress1 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress1' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactAddress1Column] = value; }
            }

            public string strPrimaryContactAddress2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactAddress2Column] = value; }
            }

            public string strPrimaryContactAddress3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactAddress3Column] = value; }
            }

            public string strPrimaryContactAddress4 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress4' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactAddress4Column] = value; }
            }

            public string strEmployerCounty {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strEmployerCountyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerCounty' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strEmployerCountyColumn] = value; }
            }

            public string strEmployerCountry {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strEmployerCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerCountry' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strEmployerCountryColumn] = value; }
            }

            public string strPrimaryContactPostCode {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPrimaryContactPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactPostCode' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPrimaryContactPostCodeColumn] = value; }
            }

            public string strPAYERef {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPAYERefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYERef' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPAYERefColumn] = value; }
            }

            public string strPAYERef2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPAYERef2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYERef2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPAYERef2Column] = value; }
            }

            public string strPAYERef3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPAYERef3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYERef3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPAYERef3Column] = value; }
            }

            public string strPAYERef4 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPAYERef4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYERef4' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPAYERef4Column] = value; }
            }

            public int lngAEPensionType {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngAEPensionTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAEPensionType' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngAEPensionTypeColumn] = value; }
            }

            public string strSchemeRef {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSchemeRef' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strSchemeRefColumn] = value; }
            }

            public string strBeneficiary {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiary' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strBeneficiaryColumn] = value; }
            }

            public string strBeneficiaryPostcode {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strBeneficiaryPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryPostcode' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strBeneficiaryPostcodeColumn] = value; }
            }

            public string strBeneficiaryAddress1 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strBeneficiaryAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryAddress1' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strBeneficiaryAddress1Column] = value; }
            }

            public string strBeneficiaryAddress2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strBeneficiaryAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryAddress2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strBeneficiaryAddress2Column] = value; }
            }

            public string strBeneficiaryAddress3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strBeneficiaryAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryAddress3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strBeneficiaryAddress3Column] = value; }
            }

            public string strBeneficiaryAddress4 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strBeneficiaryAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryAddress4' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strBeneficiaryAddress4Column] = value; }
            }

            public string strBeneficiaryCounty {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strBeneficiaryCountyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryCounty' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strBeneficiaryCountyColumn] = value; }
            }

            public string strBeneficiaryCountry {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strBeneficiaryCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryCountry' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strBeneficiaryCountryColumn] = value; }
            }

            public string strPensionFundName {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionFundNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionFundName' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionFundNameColumn] = value; }
            }

            public string strPensionSchemeRegistryNumber {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeRegistryNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeRegistryNumber' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeRegistryNumberColumn] = value; }
            }

            public int lngNumberOfEligibleJobholdersOnStaging {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngNumberOfEligibleJobholdersOnStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfEligibleJobholdersOnStaging' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngNumberOfEligibleJobholdersOnStagingColumn] = value; }
            }

            public string strPensionSchemeType2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeType2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeType2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeType2Column] = value; }
            }

            public string strPensionSchemeReference2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeReference2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeReference2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeReference2Column] = value; }
            }

            public string strPensionSchemeProvider2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeProvider2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeProvider2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeProvider2Column] = value; }
            }

            public string strPensionSchemePostcode2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemePostcode2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemePostcode2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemePostcode2Column] = value; }
            }

            public string strPensionScheme2Address1 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionScheme2Address1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme2Address1' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionScheme2Address1Column] = value; }
            }

            public string strPensionScheme2Address2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionScheme2Address2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme2Address2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionScheme2Address2Column] = value; }
            }

            public string strPensionScheme2Address3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionScheme2Address3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme2Address3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionScheme2Address3Column] = value; }
            }

            public string strPensionScheme2Address4 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionScheme2Address4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme2Address4' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionScheme2Address4Column] = value; }
            }

            public string strPensionSchemeCounty2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeCounty2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeCounty2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeCounty2Column] = value; }
            }

            public string strPensionSchemeCountry2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeCountry2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeCountry2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeCountry2Column] = value; }
            }

            public string strPensionSchemeName2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeName2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeName2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeName2Column] = value; }
            }

            public string strPensionSchemeRegistryNumber2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeRegistryNumber2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeRegistryNumber2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeRegistryNumber2Column] = value; }
            }

            public string strNumberOfEligibleJobholders2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strNumberOfEligibleJobholders2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNumberOfEligibleJobholders2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strNumberOfEligibleJobholders2Column] = value; }
            }

            public string strPensionSchemeType3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeType3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeType3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeType3Column] = value; }
            }

            public string strPensionSchemeReference3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeReference3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeReference3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeReference3Column] = value; }
            }

            public string strPensionSchemeProvider3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeProvider3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeProvider3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeProvider3Column] = value; }
            }

            public string strPensionSchemePostcode3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemePostcode3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemePostcode3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemePostcode3Column] = value; }
            }

            public string strPensionScheme3Address1 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionScheme3Address1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme3Address1' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionScheme3Address1Column] = value; }
            }

            public string strPensionScheme3Address2 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionScheme3Address2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme3Address2' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionScheme3Address2Column] = value; }
            }

            public string strPensionScheme3Address3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionScheme3Address3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme3Address3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionScheme3Address3Column] = value; }
            }

            public string strPensionScheme3Address4 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionScheme3Address4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme3Address4' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionScheme3Address4Column] = value; }
            }

            public string strPensionSchemeCounty3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeCounty3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeCounty3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeCounty3Column] = value; }
            }

            public string strPensionSchemeCountry3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeCountry3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeCountry3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeCountry3Column] = value; }
            }

            public string strPensionSchemeName3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeName3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeName3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeName3Column] = value; }
            }

            public string strPensionSchemeRegistryNumber3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strPensionSchemeRegistryNumber3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeRegistryNumber3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strPensionSchemeRegistryNumber3Column] = value; }
            }

            public string strNumberOfEligibleJobholders3 {
                get {
                    try { return ((string)(this[this.tablevwDeclarationOfCompliance.strNumberOfEligibleJobholders3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNumberOfEligibleJobholders3' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strNumberOfEligibleJobholders3Column] = value; }
            }

            public int lngNumberOfEmployeesOnStaging {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngNumberOfEmployeesOnStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfEmployeesOnStaging' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngNumberOfEmployeesOnStagingColumn] = value; }
            }

            public int lngNumberOfExistingSchemeMembersOnStaging {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngNumberOfExistingSchemeMembersOnStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfExistingSchemeMembersOnStaging' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngNumberOfExistingSchemeMembersOnStagingColumn] = value; }
            }

            public int lngNumberOfTransitionalPeriodAppliedOnStaging {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfTransitionalPeriodAppliedOnStaging' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnStagingColumn] = value; }
            }

            public int strOtherWorkers {
                get {
                    try { return ((int)(this[this.tablevwDeclarationOfCompliance.strOtherWorkersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOtherWorkers' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.strOtherWorkersColumn] = value; }
            }

            public global::System.DateTime dtmMaxPostponementDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwDeclarationOfCompliance.dtmMaxPostponementDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmMaxPostponementDate' in table 'vwDeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwDeclarationOfCompliance.dtmMaxPostponementDateColumn] = value; }
            }
        }

        public delegate void vwDeclarationOfComplianceRowChangeEventHandler(object sender, vwDeclarationOfComplianceRowChangeEvent e);

        public class vwDeclarationOfComplianceRowChangeEvent : global::System.EventArgs {
            private vwDeclarationOfComplianceRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public vwDeclarationOfComplianceRowChangeEvent(vwDeclarationOfComplianceRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public vwDeclarationOfComplianceRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
