// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxRedeclarationOfCompliance : global::System.Data.DataSet {
        private vwRedeclarationOfComplianceDataTable tablevwRedeclarationOfCompliance;

        public dstxRedeclarationOfCompliance() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwRedeclarationOfComplianceDataTable vwRedeclarationOfCompliance { get { return this.tablevwRedeclarationOfCompliance; } }

        public override global::System.Data.DataSet Clone() {
            dstxRedeclarationOfCompliance cln = ((dstxRedeclarationOfCompliance)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwRedeclarationOfCompliance = ((vwRedeclarationOfComplianceDataTable)(base.Tables["vwRedeclarationOfCompliance"]));
            if ((this.tablevwRedeclarationOfCompliance != null)) {
                this.tablevwRedeclarationOfCompliance.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxRedeclarationOfCompliance";
            this.tablevwRedeclarationOfCompliance = new vwRedeclarationOfComplianceDataTable();
            base.Tables.Add(this.tablevwRedeclarationOfCompliance);
        }

        public partial class vwRedeclarationOfComplianceDataTable {

            public vwRedeclarationOfComplianceDataTable() {
                this.TableName = "vwRedeclarationOfCompliance";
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
            public global::System.Data.DataColumn lngNumberOfEligibleJobholdersOnReenrolmentColumn { get { return this.columnlngNumberOfEligibleJobholdersOnReenrolment; } }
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
            public global::System.Data.DataColumn lngNumberOfEmployeesOnReenrolmentColumn { get { return this.columnlngNumberOfEmployeesOnReenrolment; } }
            public global::System.Data.DataColumn lngNumberOfWorkersInQualifyingSchemeOnReenrolmentColumn { get { return this.columnlngNumberOfWorkersInQualifyingSchemeOnReenrolment; } }
            public global::System.Data.DataColumn lngNumberOfTransitionalPeriodAppliedOnReenrolmentColumn { get { return this.columnlngNumberOfTransitionalPeriodAppliedOnReenrolment; } }
            public global::System.Data.DataColumn strOtherWorkersColumn { get { return this.columnstrOtherWorkers; } }
            public global::System.Data.DataColumn dtmReEnrolmentDateColumn { get { return this.columndtmReEnrolmentDate; } }
            public global::System.Data.DataColumn dtmThreeYearAnniversaryColumn { get { return this.columndtmThreeYearAnniversary; } }

            public int Count { get { return this.Rows.Count; } }

            public vwRedeclarationOfComplianceRow this[int index] { get { return ((vwRedeclarationOfComplianceRow)(this.Rows[index])); } }

            public event vwRedeclarationOfComplianceRowChangeEventHandler vwRedeclarationOfComplianceRowChanged;

            public event vwRedeclarationOfComplianceRowChangeEventHandler vwRedeclarationOfComplianceRowChanging;

            public event vwRedeclarationOfComplianceRowChangeEventHandler vwRedeclarationOfComplianceRowDeleting;

            public event vwRedeclarationOfComplianceRowChangeEventHandler vwRedeclarationOfComplianceRowDeleted;

            public void AddvwRedeclarationOfComplianceRow(vwRedeclarationOfComplianceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwRedeclarationOfComplianceDataTable cln = ((vwRedeclarationOfComplianceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwRedeclarationOfComplianceDataTable(); }
        }

        public partial class vwRedeclarationOfComplianceRow : global::System.Data.DataRow {
            private vwRedeclarationOfComplianceDataTable tablevwRedeclarationOfCompliance;

            internal vwRedeclarationOfComplianceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwRedeclarationOfCompliance = ((vwRedeclarationOfComplianceDataTable)(this.Table)); }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngPKCompanyColumn] = value; }
            }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngFKSectionColumn] = value; }
            }

            public int lngPKPrimaryContact {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngPKPrimaryContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPrimaryContact' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngPKPrimaryContactColumn] = value; }
            }

            public int lngPKAutoEnrolmentContact {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngPKAutoEnrolmentContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAutoEnrolmentContact' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngPKAutoEnrolmentContactColumn] = value; }
            }

            public int lngPKPensionFund {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngPKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionFund' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngPKPensionFundColumn] = value; }
            }

            public int lngPKBeneficiary {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngPKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiary' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngPKBeneficiaryColumn] = value; }
            }

            public int lngPKBeneficiaryType {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngPKBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiaryType' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngPKBeneficiaryTypeColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strCompanyNameColumn] = value; }
            }

            public string strMiraRexLetterCode {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strMiraRexLetterCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMiraRexLetterCode' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strMiraRexLetterCodeColumn] = value; }
            }

            public string strCompaniesHouseNumber {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strCompaniesHouseNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompaniesHouseNumber' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strCompaniesHouseNumberColumn] = value; }
            }

            public string strIndustrialAndProvidentSocietyNumber {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strIndustrialAndProvidentSocietyNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIndustrialAndProvidentSocietyNumber' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strIndustrialAndProvidentSocietyNumberColumn] = value; }
            }

            public string strRegisteredCharityNumber {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strRegisteredCharityNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegisteredCharityNumber' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strRegisteredCharityNumberColumn] = value; }
            }

            public string strVATNo {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strVATNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVATNo' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strVATNoColumn] = value; }
            }

            public string strPrimaryContactTitle {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactTitle' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactTitleColumn] = value; }
            }

            public string strPrimaryContactForenames {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactForenames' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactForenamesColumn] = value; }
            }

            public string strPrimaryContactSurname {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactSurname' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactSurnameColumn] = value; }
            }

            public string strPrimaryContactJobTitle {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactJobTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactJobTitle' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactJobTitleColumn] = value; }
            }

            public string strPrimaryContactEmailPreferred {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactEmailPreferredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactEmailPreferred' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactEmailPreferredColumn] = value; }
            }

            public string strPrimaryContactWorkEmailAddress {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactWorkEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactWorkEmailAddress' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactWorkEmailAddressColumn] = value; }
            }

            public string strPrimaryContactAddress1 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress1' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactAddress1Column] = value; }
            }

            public string strPrimaryContactAddress2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactAddress2Column] = value; }
            }

            public string strPrimaryContactAddress3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactAddress3Column] = value; }
            }

            public string strPrimaryContactAddress4 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress4' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactAddress4Column] = value; }
            }

            public string strEmployerCounty {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strEmployerCountyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerCounty' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strEmployerCountyColumn] = value; }
            }

            public string strEmployerCountry {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strEmployerCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerCountry' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strEmployerCountryColumn] = value; }
            }

            public string strPrimaryContactPostCode {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPrimaryContactPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactPostCode' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPrimaryContactPostCodeColumn] = value; }
            }

            public string strPAYERef {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPAYERefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYERef' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPAYERefColumn] = value; }
            }

            public string strPAYERef2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPAYERef2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYERef2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPAYERef2Column] = value; }
            }

            public string strPAYERef3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPAYERef3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYERef3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPAYERef3Column] = value; }
            }

            public string strPAYERef4 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPAYERef4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPAYERef4' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPAYERef4Column] = value; }
            }

            public int lngAEPensionType {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngAEPensionTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAEPensionType' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngAEPensionTypeColumn] = value; }
            }

            public string strSchemeRef {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strSchemeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSchemeRef' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strSchemeRefColumn] = value; }
            }

            public string strBeneficiary {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiary' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strBeneficiaryColumn] = value; }
            }

            public string strBeneficiaryPostcode {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strBeneficiaryPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryPostcode' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strBeneficiaryPostcodeColumn] = value; }
            }

            public string strBeneficiaryAddress1 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strBeneficiaryAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryAddress1' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strBeneficiaryAddress1Column] = value; }
            }

            public string strBeneficiaryAddress2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strBeneficiaryAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryAddress2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strBeneficiaryAddress2Column] = value; }
            }

            public string strBeneficiaryAddress3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strBeneficiaryAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryAddress3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strBeneficiaryAddress3Column] = value; }
            }

            public string strBeneficiaryAddress4 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strBeneficiaryAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryAddress4' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strBeneficiaryAddress4Column] = value; }
            }

            public string strBeneficiaryCounty {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strBeneficiaryCountyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryCounty' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strBeneficiaryCountyColumn] = value; }
            }

            public string strBeneficiaryCountry {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strBeneficiaryCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryCountry' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strBeneficiaryCountryColumn] = value; }
            }

            public string strPensionFundName {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionFundNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionFundName' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionFundNameColumn] = value; }
            }

            public string strPensionSchemeRegistryNumber {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeRegistryNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeRegistryNumber' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeRegistryNumberColumn] = value; }
            }

            public int lngNumberOfEligibleJobholdersOnReenrolment {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngNumberOfEligibleJobholdersOnReenrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfEligibleJobholdersOnReenrolment' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngNumberOfEligibleJobholdersOnReenrolmentColumn] = value; }
            }

            public string strPensionSchemeType2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeType2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeType2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeType2Column] = value; }
            }

            public string strPensionSchemeReference2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeReference2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeReference2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeReference2Column] = value; }
            }

            public string strPensionSchemeProvider2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeProvider2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeProvider2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeProvider2Column] = value; }
            }

            public string strPensionSchemePostcode2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemePostcode2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemePostcode2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemePostcode2Column] = value; }
            }

            public string strPensionScheme2Address1 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionScheme2Address1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme2Address1' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionScheme2Address1Column] = value; }
            }

            public string strPensionScheme2Address2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionScheme2Address2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme2Address2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionScheme2Address2Column] = value; }
            }

            public string strPensionScheme2Address3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionScheme2Address3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme2Address3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionScheme2Address3Column] = value; }
            }

            public string strPensionScheme2Address4 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionScheme2Address4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme2Address4' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionScheme2Address4Column] = value; }
            }

            public string strPensionSchemeCounty2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeCounty2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeCounty2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeCounty2Column] = value; }
            }

            public string strPensionSchemeCountry2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeCountry2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeCountry2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeCountry2Column] = value; }
            }

            public string strPensionSchemeName2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeName2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeName2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeName2Column] = value; }
            }

            public string strPensionSchemeRegistryNumber2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeRegistryNumber2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeRegistryNumber2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeRegistryNumber2Column] = value; }
            }

            public string strNumberOfEligibleJobholders2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strNumberOfEligibleJobholders2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNumberOfEligibleJobholders2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strNumberOfEligibleJobholders2Column] = value; }
            }

            public string strPensionSchemeType3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeType3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeType3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeType3Column] = value; }
            }

            public string strPensionSchemeReference3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeReference3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeReference3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeReference3Column] = value; }
            }

            public string strPensionSchemeProvider3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeProvider3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeProvider3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeProvider3Column] = value; }
            }

            public string strPensionSchemePostcode3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemePostcode3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemePostcode3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemePostcode3Column] = value; }
            }

            public string strPensionScheme3Address1 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionScheme3Address1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme3Address1' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionScheme3Address1Column] = value; }
            }

            public string strPensionScheme3Address2 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionScheme3Address2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme3Address2' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionScheme3Address2Column] = value; }
            }

            public string strPensionScheme3Address3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionScheme3Address3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme3Address3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionScheme3Address3Column] = value; }
            }

            public string strPensionScheme3Address4 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionScheme3Address4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionScheme3Address4' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionScheme3Address4Column] = value; }
            }

            public string strPensionSchemeCounty3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeCounty3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeCounty3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeCounty3Column] = value; }
            }

            public string strPensionSchemeCountry3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeCountry3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeCountry3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeCountry3Column] = value; }
            }

            public string strPensionSchemeName3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeName3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeName3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeName3Column] = value; }
            }

            public string strPensionSchemeRegistryNumber3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strPensionSchemeRegistryNumber3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionSchemeRegistryNumber3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strPensionSchemeRegistryNumber3Column] = value; }
            }

            public string strNumberOfEligibleJobholders3 {
                get {
                    try { return ((string)(this[this.tablevwRedeclarationOfCompliance.strNumberOfEligibleJobholders3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNumberOfEligibleJobholders3' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strNumberOfEligibleJobholders3Column] = value; }
            }

            public int lngNumberOfEmployeesOnReenrolment {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngNumberOfEmployeesOnReenrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfEmployeesOnReenrolment' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngNumberOfEmployeesOnReenrolmentColumn] = value; }
            }

            public int lngNumberOfWorkersInQualifyingSchemeOnReenrolment {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngNumberOfWorkersInQualifyingSchemeOnReenrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfWorkersInQualifyingSchemeOnReenrolment' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngNumberOfWorkersInQualifyingSchemeOnReenrolmentColumn] = value; }
            }

            public int lngNumberOfTransitionalPeriodAppliedOnReenrolment {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnReenrolmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfTransitionalPeriodAppliedOnReenrolment' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.lngNumberOfTransitionalPeriodAppliedOnReenrolmentColumn] = value; }
            }

            public int strOtherWorkers {
                get {
                    try { return ((int)(this[this.tablevwRedeclarationOfCompliance.strOtherWorkersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOtherWorkers' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.strOtherWorkersColumn] = value; }
            }

            public global::System.DateTime dtmReEnrolmentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwRedeclarationOfCompliance.dtmReEnrolmentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmReEnrolmentDate' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.dtmReEnrolmentDateColumn] = value; }
            }

            public global::System.DateTime dtmThreeYearAnniversary {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwRedeclarationOfCompliance.dtmThreeYearAnniversaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmThreeYearAnniversary' in table 'vwRedeclarationOfCompliance' is DBNull.", e); }
                }
                set { this[this.tablevwRedeclarationOfCompliance.dtmThreeYearAnniversaryColumn] = value; }
            }
        }

        public delegate void vwRedeclarationOfComplianceRowChangeEventHandler(object sender, vwRedeclarationOfComplianceRowChangeEvent e);

        public class vwRedeclarationOfComplianceRowChangeEvent : global::System.EventArgs {
            private vwRedeclarationOfComplianceRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public vwRedeclarationOfComplianceRowChangeEvent(vwRedeclarationOfComplianceRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public vwRedeclarationOfComplianceRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
