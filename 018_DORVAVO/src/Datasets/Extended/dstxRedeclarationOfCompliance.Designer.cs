namespace DORVAVO.Datasets.Extended {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxRedeclarationOfCompliance : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwRedeclarationOfComplianceDataTable : global::System.Data.TypedTableBase<vwRedeclarationOfComplianceRow> {
            
            private global::System.Data.DataColumn columnlngPKCompany;
            
            private global::System.Data.DataColumn columnlngFKSection;
            
            private global::System.Data.DataColumn columnlngPKPrimaryContact;
            
            private global::System.Data.DataColumn columnlngPKAutoEnrolmentContact;
            
            private global::System.Data.DataColumn columnlngPKPensionFund;
            
            private global::System.Data.DataColumn columnlngPKBeneficiary;
            
            private global::System.Data.DataColumn columnlngPKBeneficiaryType;
            
            private global::System.Data.DataColumn columnstrCompanyName;
            
            private global::System.Data.DataColumn columnstrMiraRexLetterCode;
            
            private global::System.Data.DataColumn columnstrCompaniesHouseNumber;
            
            private global::System.Data.DataColumn columnstrIndustrialAndProvidentSocietyNumber;
            
            private global::System.Data.DataColumn columnstrRegisteredCharityNumber;
            
            private global::System.Data.DataColumn columnstrVATNo;
            
            private global::System.Data.DataColumn columnstrPrimaryContactTitle;
            
            private global::System.Data.DataColumn columnstrPrimaryContactForenames;
            
            private global::System.Data.DataColumn columnstrPrimaryContactSurname;
            
            private global::System.Data.DataColumn columnstrPrimaryContactJobTitle;
            
            private global::System.Data.DataColumn columnstrPrimaryContactEmailPreferred;
            
            private global::System.Data.DataColumn columnstrPrimaryContactWorkEmailAddress;
            
            private global::System.Data.DataColumn columnstrPrimaryContactAddress1;
            
            private global::System.Data.DataColumn columnstrPrimaryContactAddress2;
            
            private global::System.Data.DataColumn columnstrPrimaryContactAddress3;
            
            private global::System.Data.DataColumn columnstrPrimaryContactAddress4;
            
            private global::System.Data.DataColumn columnstrEmployerCounty;
            
            private global::System.Data.DataColumn columnstrEmployerCountry;
            
            private global::System.Data.DataColumn columnstrPrimaryContactPostCode;
            
            private global::System.Data.DataColumn columnstrPAYERef;
            
            private global::System.Data.DataColumn columnstrPAYERef2;
            
            private global::System.Data.DataColumn columnstrPAYERef3;
            
            private global::System.Data.DataColumn columnstrPAYERef4;
            
            private global::System.Data.DataColumn columnlngAEPensionType;
            
            private global::System.Data.DataColumn columnstrSchemeRef;
            
            private global::System.Data.DataColumn columnstrBeneficiary;
            
            private global::System.Data.DataColumn columnstrBeneficiaryPostcode;
            
            private global::System.Data.DataColumn columnstrBeneficiaryAddress1;
            
            private global::System.Data.DataColumn columnstrBeneficiaryAddress2;
            
            private global::System.Data.DataColumn columnstrBeneficiaryAddress3;
            
            private global::System.Data.DataColumn columnstrBeneficiaryAddress4;
            
            private global::System.Data.DataColumn columnstrBeneficiaryCounty;
            
            private global::System.Data.DataColumn columnstrBeneficiaryCountry;
            
            private global::System.Data.DataColumn columnstrPensionFundName;
            
            private global::System.Data.DataColumn columnstrPensionSchemeRegistryNumber;
            
            private global::System.Data.DataColumn columnlngNumberOfEligibleJobholdersOnReenrolment;
            
            private global::System.Data.DataColumn columnstrPensionSchemeType2;
            
            private global::System.Data.DataColumn columnstrPensionSchemeReference2;
            
            private global::System.Data.DataColumn columnstrPensionSchemeProvider2;
            
            private global::System.Data.DataColumn columnstrPensionSchemePostcode2;
            
            private global::System.Data.DataColumn columnstrPensionScheme2Address1;
            
            private global::System.Data.DataColumn columnstrPensionScheme2Address2;
            
            private global::System.Data.DataColumn columnstrPensionScheme2Address3;
            
            private global::System.Data.DataColumn columnstrPensionScheme2Address4;
            
            private global::System.Data.DataColumn columnstrPensionSchemeCounty2;
            
            private global::System.Data.DataColumn columnstrPensionSchemeCountry2;
            
            private global::System.Data.DataColumn columnstrPensionSchemeName2;
            
            private global::System.Data.DataColumn columnstrPensionSchemeRegistryNumber2;
            
            private global::System.Data.DataColumn columnstrNumberOfEligibleJobholders2;
            
            private global::System.Data.DataColumn columnstrPensionSchemeType3;
            
            private global::System.Data.DataColumn columnstrPensionSchemeReference3;
            
            private global::System.Data.DataColumn columnstrPensionSchemeProvider3;
            
            private global::System.Data.DataColumn columnstrPensionSchemePostcode3;
            
            private global::System.Data.DataColumn columnstrPensionScheme3Address1;
            
            private global::System.Data.DataColumn columnstrPensionScheme3Address2;
            
            private global::System.Data.DataColumn columnstrPensionScheme3Address3;
            
            private global::System.Data.DataColumn columnstrPensionScheme3Address4;
            
            private global::System.Data.DataColumn columnstrPensionSchemeCounty3;
            
            private global::System.Data.DataColumn columnstrPensionSchemeCountry3;
            
            private global::System.Data.DataColumn columnstrPensionSchemeName3;
            
            private global::System.Data.DataColumn columnstrPensionSchemeRegistryNumber3;
            
            private global::System.Data.DataColumn columnstrNumberOfEligibleJobholders3;
            
            private global::System.Data.DataColumn columnlngNumberOfEmployeesOnReenrolment;
            
            private global::System.Data.DataColumn columnlngNumberOfWorkersInQualifyingSchemeOnReenrolment;
            
            private global::System.Data.DataColumn columnlngNumberOfTransitionalPeriodAppliedOnReenrolment;
            
            private global::System.Data.DataColumn columnstrOtherWorkers;
            
            private global::System.Data.DataColumn columndtmReEnrolmentDate;
            
            private global::System.Data.DataColumn columndtmThreeYearAnniversary;
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnlngFKSection = base.Columns["lngFKSection"];
                this.columnlngPKPrimaryContact = base.Columns["lngPKPrimaryContact"];
                this.columnlngPKAutoEnrolmentContact = base.Columns["lngPKAutoEnrolmentContact"];
                this.columnlngPKPensionFund = base.Columns["lngPKPensionFund"];
                this.columnlngPKBeneficiary = base.Columns["lngPKBeneficiary"];
                this.columnlngPKBeneficiaryType = base.Columns["lngPKBeneficiaryType"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrMiraRexLetterCode = base.Columns["strMiraRexLetterCode"];
                this.columnstrCompaniesHouseNumber = base.Columns["strCompaniesHouseNumber"];
                this.columnstrIndustrialAndProvidentSocietyNumber = base.Columns["strIndustrialAndProvidentSocietyNumber"];
                this.columnstrRegisteredCharityNumber = base.Columns["strRegisteredCharityNumber"];
                this.columnstrVATNo = base.Columns["strVATNo"];
                this.columnstrPrimaryContactTitle = base.Columns["strPrimaryContactTitle"];
                this.columnstrPrimaryContactForenames = base.Columns["strPrimaryContactForenames"];
                this.columnstrPrimaryContactSurname = base.Columns["strPrimaryContactSurname"];
                this.columnstrPrimaryContactJobTitle = base.Columns["strPrimaryContactJobTitle"];
                this.columnstrPrimaryContactEmailPreferred = base.Columns["strPrimaryContactEmailPreferred"];
                this.columnstrPrimaryContactWorkEmailAddress = base.Columns["strPrimaryContactWorkEmailAddress"];
                this.columnstrPrimaryContactAddress1 = base.Columns["strPrimaryContactAddress1"];
                this.columnstrPrimaryContactAddress2 = base.Columns["strPrimaryContactAddress2"];
                this.columnstrPrimaryContactAddress3 = base.Columns["strPrimaryContactAddress3"];
                this.columnstrPrimaryContactAddress4 = base.Columns["strPrimaryContactAddress4"];
                this.columnstrEmployerCounty = base.Columns["strEmployerCounty"];
                this.columnstrEmployerCountry = base.Columns["strEmployerCountry"];
                this.columnstrPrimaryContactPostCode = base.Columns["strPrimaryContactPostCode"];
                this.columnstrPAYERef = base.Columns["strPAYERef"];
                this.columnstrPAYERef2 = base.Columns["strPAYERef2"];
                this.columnstrPAYERef3 = base.Columns["strPAYERef3"];
                this.columnstrPAYERef4 = base.Columns["strPAYERef4"];
                this.columnlngAEPensionType = base.Columns["lngAEPensionType"];
                this.columnstrSchemeRef = base.Columns["strSchemeRef"];
                this.columnstrBeneficiary = base.Columns["strBeneficiary"];
                this.columnstrBeneficiaryPostcode = base.Columns["strBeneficiaryPostcode"];
                this.columnstrBeneficiaryAddress1 = base.Columns["strBeneficiaryAddress1"];
                this.columnstrBeneficiaryAddress2 = base.Columns["strBeneficiaryAddress2"];
                this.columnstrBeneficiaryAddress3 = base.Columns["strBeneficiaryAddress3"];
                this.columnstrBeneficiaryAddress4 = base.Columns["strBeneficiaryAddress4"];
                this.columnstrBeneficiaryCounty = base.Columns["strBeneficiaryCounty"];
                this.columnstrBeneficiaryCountry = base.Columns["strBeneficiaryCountry"];
                this.columnstrPensionFundName = base.Columns["strPensionFundName"];
                this.columnstrPensionSchemeRegistryNumber = base.Columns["strPensionSchemeRegistryNumber"];
                this.columnlngNumberOfEligibleJobholdersOnReenrolment = base.Columns["lngNumberOfEligibleJobholdersOnReenrolment"];
                this.columnstrPensionSchemeType2 = base.Columns["strPensionSchemeType2"];
                this.columnstrPensionSchemeReference2 = base.Columns["strPensionSchemeReference2"];
                this.columnstrPensionSchemeProvider2 = base.Columns["strPensionSchemeProvider2"];
                this.columnstrPensionSchemePostcode2 = base.Columns["strPensionSchemePostcode2"];
                this.columnstrPensionScheme2Address1 = base.Columns["strPensionScheme2Address1"];
                this.columnstrPensionScheme2Address2 = base.Columns["strPensionScheme2Address2"];
                this.columnstrPensionScheme2Address3 = base.Columns["strPensionScheme2Address3"];
                this.columnstrPensionScheme2Address4 = base.Columns["strPensionScheme2Address4"];
                this.columnstrPensionSchemeCounty2 = base.Columns["strPensionSchemeCounty2"];
                this.columnstrPensionSchemeCountry2 = base.Columns["strPensionSchemeCountry2"];
                this.columnstrPensionSchemeName2 = base.Columns["strPensionSchemeName2"];
                this.columnstrPensionSchemeRegistryNumber2 = base.Columns["strPensionSchemeRegistryNumber2"];
                this.columnstrNumberOfEligibleJobholders2 = base.Columns["strNumberOfEligibleJobholders2"];
                this.columnstrPensionSchemeType3 = base.Columns["strPensionSchemeType3"];
                this.columnstrPensionSchemeReference3 = base.Columns["strPensionSchemeReference3"];
                this.columnstrPensionSchemeProvider3 = base.Columns["strPensionSchemeProvider3"];
                this.columnstrPensionSchemePostcode3 = base.Columns["strPensionSchemePostcode3"];
                this.columnstrPensionScheme3Address1 = base.Columns["strPensionScheme3Address1"];
                this.columnstrPensionScheme3Address2 = base.Columns["strPensionScheme3Address2"];
                this.columnstrPensionScheme3Address3 = base.Columns["strPensionScheme3Address3"];
                this.columnstrPensionScheme3Address4 = base.Columns["strPensionScheme3Address4"];
                this.columnstrPensionSchemeCounty3 = base.Columns["strPensionSchemeCounty3"];
                this.columnstrPensionSchemeCountry3 = base.Columns["strPensionSchemeCountry3"];
                this.columnstrPensionSchemeName3 = base.Columns["strPensionSchemeName3"];
                this.columnstrPensionSchemeRegistryNumber3 = base.Columns["strPensionSchemeRegistryNumber3"];
                this.columnstrNumberOfEligibleJobholders3 = base.Columns["strNumberOfEligibleJobholders3"];
                this.columnlngNumberOfEmployeesOnReenrolment = base.Columns["lngNumberOfEmployeesOnReenrolment"];
                this.columnlngNumberOfWorkersInQualifyingSchemeOnReenrolment = base.Columns["lngNumberOfWorkersInQualifyingSchemeOnReenrolment"];
                this.columnlngNumberOfTransitionalPeriodAppliedOnReenrolment = base.Columns["lngNumberOfTransitionalPeriodAppliedOnReenrolment"];
                this.columnstrOtherWorkers = base.Columns["strOtherWorkers"];
                this.columndtmReEnrolmentDate = base.Columns["dtmReEnrolmentDate"];
                this.columndtmThreeYearAnniversary = base.Columns["dtmThreeYearAnniversary"];
            }
        }
    }
}

#pragma warning restore 1591
