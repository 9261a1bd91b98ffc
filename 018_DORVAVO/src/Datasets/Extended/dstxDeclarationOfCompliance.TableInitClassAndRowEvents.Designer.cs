namespace DORVAVO.Datasets.Extended {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxDeclarationOfCompliance : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwDeclarationOfComplianceDataTable : global::System.Data.TypedTableBase<vwDeclarationOfComplianceRow> {
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columnlngPKPrimaryContact = new global::System.Data.DataColumn("lngPKPrimaryContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPrimaryContact);
                this.columnlngPKAutoEnrolmentContact = new global::System.Data.DataColumn("lngPKAutoEnrolmentContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAutoEnrolmentContact);
                this.columnlngPKPensionFund = new global::System.Data.DataColumn("lngPKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionFund);
                this.columnlngPKBeneficiary = new global::System.Data.DataColumn("lngPKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiary);
                this.columnlngPKBeneficiaryType = new global::System.Data.DataColumn("lngPKBeneficiaryType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiaryType);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrMiraRexLetterCode = new global::System.Data.DataColumn("strMiraRexLetterCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMiraRexLetterCode);
                this.columnstrCompaniesHouseNumber = new global::System.Data.DataColumn("strCompaniesHouseNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompaniesHouseNumber);
                this.columnstrIndustrialAndProvidentSocietyNumber = new global::System.Data.DataColumn("strIndustrialAndProvidentSocietyNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIndustrialAndProvidentSocietyNumber);
                this.columnstrRegisteredCharityNumber = new global::System.Data.DataColumn("strRegisteredCharityNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegisteredCharityNumber);
                this.columnstrVATNo = new global::System.Data.DataColumn("strVATNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVATNo);
                this.columnstrPrimaryContactTitle = new global::System.Data.DataColumn("strPrimaryContactTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactTitle);
                this.columnstrPrimaryContactForenames = new global::System.Data.DataColumn("strPrimaryContactForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactForenames);
                this.columnstrPrimaryContactSurname = new global::System.Data.DataColumn("strPrimaryContactSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactSurname);
                this.columnstrPrimaryContactJobTitle = new global::System.Data.DataColumn("strPrimaryContactJobTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactJobTitle);
                this.columnstrPrimaryContactEmailPreferred = new global::System.Data.DataColumn("strPrimaryContactEmailPreferred", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactEmailPreferred);
                this.columnstrPrimaryContactWorkEmailAddress = new global::System.Data.DataColumn("strPrimaryContactWorkEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactWorkEmailAddress);
                this.columnstrPrimaryContactAddress1 = new global::System.Data.DataColumn("strPrimaryContactAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactAddress1);
                this.columnstrPrimaryContactAddress2 = new global::System.Data.DataColumn("strPrimaryContactAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactAddress2);
                this.columnstrPrimaryContactAddress3 = new global::System.Data.DataColumn("strPrimaryContactAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactAddress3);
                this.columnstrPrimaryContactAddress4 = new global::System.Data.DataColumn("strPrimaryContactAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactAddress4);
                this.columnstrEmployerCounty = new global::System.Data.DataColumn("strEmployerCounty", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerCounty);
                this.columnstrEmployerCountry = new global::System.Data.DataColumn("strEmployerCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerCountry);
                this.columnstrPrimaryContactPostCode = new global::System.Data.DataColumn("strPrimaryContactPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactPostCode);
                this.columnstrPAYERef = new global::System.Data.DataColumn("strPAYERef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYERef);
                this.columnstrPAYERef2 = new global::System.Data.DataColumn("strPAYERef2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYERef2);
                this.columnstrPAYERef3 = new global::System.Data.DataColumn("strPAYERef3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYERef3);
                this.columnstrPAYERef4 = new global::System.Data.DataColumn("strPAYERef4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYERef4);
                this.columnlngAEPensionType = new global::System.Data.DataColumn("lngAEPensionType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAEPensionType);
                this.columnstrSchemeRef = new global::System.Data.DataColumn("strSchemeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSchemeRef);
                this.columnstrBeneficiary = new global::System.Data.DataColumn("strBeneficiary", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiary);
                this.columnstrBeneficiaryPostcode = new global::System.Data.DataColumn("strBeneficiaryPostcode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryPostcode);
                this.columnstrBeneficiaryAddress1 = new global::System.Data.DataColumn("strBeneficiaryAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryAddress1);
                this.columnstrBeneficiaryAddress2 = new global::System.Data.DataColumn("strBeneficiaryAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryAddress2);
                this.columnstrBeneficiaryAddress3 = new global::System.Data.DataColumn("strBeneficiaryAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryAddress3);
                this.columnstrBeneficiaryAddress4 = new global::System.Data.DataColumn("strBeneficiaryAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryAddress4);
                this.columnstrBeneficiaryCounty = new global::System.Data.DataColumn("strBeneficiaryCounty", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryCounty);
                this.columnstrBeneficiaryCountry = new global::System.Data.DataColumn("strBeneficiaryCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryCountry);
                this.columnstrPensionFundName = new global::System.Data.DataColumn("strPensionFundName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionFundName);
                this.columnstrPensionSchemeRegistryNumber = new global::System.Data.DataColumn("strPensionSchemeRegistryNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeRegistryNumber);
                this.columnlngNumberOfEligibleJobholdersOnStaging = new global::System.Data.DataColumn("lngNumberOfEligibleJobholdersOnStaging", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfEligibleJobholdersOnStaging);
                this.columnstrPensionSchemeType2 = new global::System.Data.DataColumn("strPensionSchemeType2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeType2);
                this.columnstrPensionSchemeReference2 = new global::System.Data.DataColumn("strPensionSchemeReference2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeReference2);
                this.columnstrPensionSchemeProvider2 = new global::System.Data.DataColumn("strPensionSchemeProvider2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeProvider2);
                this.columnstrPensionSchemePostcode2 = new global::System.Data.DataColumn("strPensionSchemePostcode2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemePostcode2);
                this.columnstrPensionScheme2Address1 = new global::System.Data.DataColumn("strPensionScheme2Address1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionScheme2Address1);
                this.columnstrPensionScheme2Address2 = new global::System.Data.DataColumn("strPensionScheme2Address2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionScheme2Address2);
                this.columnstrPensionScheme2Address3 = new global::System.Data.DataColumn("strPensionScheme2Address3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionScheme2Address3);
                this.columnstrPensionScheme2Address4 = new global::System.Data.DataColumn("strPensionScheme2Address4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionScheme2Address4);
                this.columnstrPensionSchemeCounty2 = new global::System.Data.DataColumn("strPensionSchemeCounty2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeCounty2);
                this.columnstrPensionSchemeCountry2 = new global::System.Data.DataColumn("strPensionSchemeCountry2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeCountry2);
                this.columnstrPensionSchemeName2 = new global::System.Data.DataColumn("strPensionSchemeName2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeName2);
                this.columnstrPensionSchemeRegistryNumber2 = new global::System.Data.DataColumn("strPensionSchemeRegistryNumber2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeRegistryNumber2);
                this.columnstrNumberOfEligibleJobholders2 = new global::System.Data.DataColumn("strNumberOfEligibleJobholders2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNumberOfEligibleJobholders2);
                this.columnstrPensionSchemeType3 = new global::System.Data.DataColumn("strPensionSchemeType3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeType3);
                this.columnstrPensionSchemeReference3 = new global::System.Data.DataColumn("strPensionSchemeReference3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeReference3);
                this.columnstrPensionSchemeProvider3 = new global::System.Data.DataColumn("strPensionSchemeProvider3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeProvider3);
                this.columnstrPensionSchemePostcode3 = new global::System.Data.DataColumn("strPensionSchemePostcode3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemePostcode3);
                this.columnstrPensionScheme3Address1 = new global::System.Data.DataColumn("strPensionScheme3Address1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionScheme3Address1);
                this.columnstrPensionScheme3Address2 = new global::System.Data.DataColumn("strPensionScheme3Address2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionScheme3Address2);
                this.columnstrPensionScheme3Address3 = new global::System.Data.DataColumn("strPensionScheme3Address3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionScheme3Address3);
                this.columnstrPensionScheme3Address4 = new global::System.Data.DataColumn("strPensionScheme3Address4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionScheme3Address4);
                this.columnstrPensionSchemeCounty3 = new global::System.Data.DataColumn("strPensionSchemeCounty3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeCounty3);
                this.columnstrPensionSchemeCountry3 = new global::System.Data.DataColumn("strPensionSchemeCountry3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeCountry3);
                this.columnstrPensionSchemeName3 = new global::System.Data.DataColumn("strPensionSchemeName3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeName3);
                this.columnstrPensionSchemeRegistryNumber3 = new global::System.Data.DataColumn("strPensionSchemeRegistryNumber3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionSchemeRegistryNumber3);
                this.columnstrNumberOfEligibleJobholders3 = new global::System.Data.DataColumn("strNumberOfEligibleJobholders3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNumberOfEligibleJobholders3);
                this.columnlngNumberOfEmployeesOnStaging = new global::System.Data.DataColumn("lngNumberOfEmployeesOnStaging", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfEmployeesOnStaging);
                this.columnlngNumberOfExistingSchemeMembersOnStaging = new global::System.Data.DataColumn("lngNumberOfExistingSchemeMembersOnStaging", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfExistingSchemeMembersOnStaging);
                this.columnlngNumberOfTransitionalPeriodAppliedOnStaging = new global::System.Data.DataColumn("lngNumberOfTransitionalPeriodAppliedOnStaging", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfTransitionalPeriodAppliedOnStaging);
                this.columnstrOtherWorkers = new global::System.Data.DataColumn("strOtherWorkers", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOtherWorkers);
                this.columndtmMaxPostponementDate = new global::System.Data.DataColumn("dtmMaxPostponementDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmMaxPostponementDate);
                
                this.columnlngPKCompany.AllowDBNull = false;
               
                this.columnlngFKSection.AllowDBNull = false;
                
                this.columnlngPKPrimaryContact.ReadOnly = true;
                
                this.columnlngPKAutoEnrolmentContact.ReadOnly = true;
                
                this.columnlngPKPensionFund.AllowDBNull = false;
                
                this.columnlngPKBeneficiary.AllowDBNull = false;
                
                this.columnlngPKBeneficiaryType.ReadOnly = true;
                
                this.columnstrCompanyName.MaxLength = 50;
                
                this.columnstrMiraRexLetterCode.AllowDBNull = false;
                this.columnstrMiraRexLetterCode.MaxLength = 10;
                
                this.columnstrCompaniesHouseNumber.AllowDBNull = false;
                this.columnstrCompaniesHouseNumber.MaxLength = 10;
                
                this.columnstrIndustrialAndProvidentSocietyNumber.ReadOnly = true;
                this.columnstrIndustrialAndProvidentSocietyNumber.MaxLength = 1;
                
                this.columnstrRegisteredCharityNumber.ReadOnly = true;
                this.columnstrRegisteredCharityNumber.MaxLength = 1;
                
                this.columnstrVATNo.MaxLength = 50;
                
                this.columnstrPrimaryContactTitle.ReadOnly = true;
                this.columnstrPrimaryContactTitle.MaxLength = 50;
                
                this.columnstrPrimaryContactForenames.ReadOnly = true;
                this.columnstrPrimaryContactForenames.MaxLength = 50;
                
                this.columnstrPrimaryContactSurname.ReadOnly = true;
                this.columnstrPrimaryContactSurname.MaxLength = 50;
                
                this.columnstrPrimaryContactJobTitle.ReadOnly = true;
                this.columnstrPrimaryContactJobTitle.MaxLength = 1;
                
                this.columnstrPrimaryContactEmailPreferred.ReadOnly = true;
                this.columnstrPrimaryContactEmailPreferred.MaxLength = 1;
                
                this.columnstrPrimaryContactWorkEmailAddress.ReadOnly = true;
                this.columnstrPrimaryContactWorkEmailAddress.MaxLength = 255;
                
                this.columnstrPrimaryContactAddress1.ReadOnly = true;
                this.columnstrPrimaryContactAddress1.MaxLength = 50;
                
                this.columnstrPrimaryContactAddress2.ReadOnly = true;
                this.columnstrPrimaryContactAddress2.MaxLength = 50;
                
                this.columnstrPrimaryContactAddress3.ReadOnly = true;
                this.columnstrPrimaryContactAddress3.MaxLength = 50;
                
                this.columnstrPrimaryContactAddress4.ReadOnly = true;
                this.columnstrPrimaryContactAddress4.MaxLength = 50;
                
                this.columnstrEmployerCounty.ReadOnly = true;
                this.columnstrEmployerCounty.MaxLength = 1;
                
                this.columnstrEmployerCountry.ReadOnly = true;
                this.columnstrEmployerCountry.MaxLength = 1;
                
                this.columnstrPrimaryContactPostCode.ReadOnly = true;
                this.columnstrPrimaryContactPostCode.MaxLength = 9;
                
                this.columnstrPAYERef.ReadOnly = true;
                this.columnstrPAYERef.MaxLength = 28;
                
                this.columnstrPAYERef2.ReadOnly = true;
                this.columnstrPAYERef2.MaxLength = 1;
                
                this.columnstrPAYERef3.ReadOnly = true;
                this.columnstrPAYERef3.MaxLength = 1;
                
                this.columnstrPAYERef4.ReadOnly = true;
                this.columnstrPAYERef4.MaxLength = 1;
                
                this.columnlngAEPensionType.AllowDBNull = false;
                
                this.columnstrSchemeRef.MaxLength = 25;
                
                this.columnstrBeneficiary.AllowDBNull = false;
                this.columnstrBeneficiary.MaxLength = 100;
                
                this.columnstrBeneficiaryPostcode.ReadOnly = true;
                this.columnstrBeneficiaryPostcode.MaxLength = 9;
                
                this.columnstrBeneficiaryAddress1.ReadOnly = true;
                this.columnstrBeneficiaryAddress1.MaxLength = 50;
                
                this.columnstrBeneficiaryAddress2.ReadOnly = true;
                this.columnstrBeneficiaryAddress2.MaxLength = 50;
                
                this.columnstrBeneficiaryAddress3.ReadOnly = true;
                this.columnstrBeneficiaryAddress3.MaxLength = 50;
                
                this.columnstrBeneficiaryAddress4.ReadOnly = true;
                this.columnstrBeneficiaryAddress4.MaxLength = 50;
                
                this.columnstrBeneficiaryCounty.ReadOnly = true;
                this.columnstrBeneficiaryCounty.MaxLength = 1;
                
                this.columnstrBeneficiaryCountry.ReadOnly = true;
                this.columnstrBeneficiaryCountry.MaxLength = 1;
                
                this.columnstrPensionFundName.MaxLength = 40;
                
                this.columnstrPensionSchemeRegistryNumber.AllowDBNull = false;
                this.columnstrPensionSchemeRegistryNumber.MaxLength = 10;
                
                this.columnlngNumberOfEligibleJobholdersOnStaging.ReadOnly = true;
                
                this.columnstrPensionSchemeType2.ReadOnly = true;
                this.columnstrPensionSchemeType2.MaxLength = 1;
                
                this.columnstrPensionSchemeReference2.ReadOnly = true;
                this.columnstrPensionSchemeReference2.MaxLength = 1;
                
                this.columnstrPensionSchemeProvider2.ReadOnly = true;
                this.columnstrPensionSchemeProvider2.MaxLength = 1;
                
                this.columnstrPensionSchemePostcode2.ReadOnly = true;
                this.columnstrPensionSchemePostcode2.MaxLength = 1;
                
                this.columnstrPensionScheme2Address1.ReadOnly = true;
                this.columnstrPensionScheme2Address1.MaxLength = 1;
                
                this.columnstrPensionScheme2Address2.ReadOnly = true;
                this.columnstrPensionScheme2Address2.MaxLength = 1;
                
                this.columnstrPensionScheme2Address3.ReadOnly = true;
                this.columnstrPensionScheme2Address3.MaxLength = 1;
                
                this.columnstrPensionScheme2Address4.ReadOnly = true;
                this.columnstrPensionScheme2Address4.MaxLength = 1;
                
                this.columnstrPensionSchemeCounty2.ReadOnly = true;
                this.columnstrPensionSchemeCounty2.MaxLength = 1;
                
                this.columnstrPensionSchemeCountry2.ReadOnly = true;
                this.columnstrPensionSchemeCountry2.MaxLength = 1;
                
                this.columnstrPensionSchemeName2.ReadOnly = true;
                this.columnstrPensionSchemeName2.MaxLength = 1;
                
                this.columnstrPensionSchemeRegistryNumber2.ReadOnly = true;
                this.columnstrPensionSchemeRegistryNumber2.MaxLength = 1;
                
                this.columnstrNumberOfEligibleJobholders2.ReadOnly = true;
                this.columnstrNumberOfEligibleJobholders2.MaxLength = 1;
                
                this.columnstrPensionSchemeType3.ReadOnly = true;
                this.columnstrPensionSchemeType3.MaxLength = 1;
                
                this.columnstrPensionSchemeReference3.ReadOnly = true;
                this.columnstrPensionSchemeReference3.MaxLength = 1;
                
                this.columnstrPensionSchemeProvider3.ReadOnly = true;
                this.columnstrPensionSchemeProvider3.MaxLength = 1;
                
                this.columnstrPensionSchemePostcode3.ReadOnly = true;
                this.columnstrPensionSchemePostcode3.MaxLength = 1;
                
                this.columnstrPensionScheme3Address1.ReadOnly = true;
                this.columnstrPensionScheme3Address1.MaxLength = 1;
                
                this.columnstrPensionScheme3Address2.ReadOnly = true;
                this.columnstrPensionScheme3Address2.MaxLength = 1;
                
                this.columnstrPensionScheme3Address3.ReadOnly = true;
                this.columnstrPensionScheme3Address3.MaxLength = 1;
                
                this.columnstrPensionScheme3Address4.ReadOnly = true;
                this.columnstrPensionScheme3Address4.MaxLength = 1;
                
                this.columnstrPensionSchemeCounty3.ReadOnly = true;
                this.columnstrPensionSchemeCounty3.MaxLength = 1;
                
                this.columnstrPensionSchemeCountry3.ReadOnly = true;
                this.columnstrPensionSchemeCountry3.MaxLength = 1;
                
                this.columnstrPensionSchemeName3.ReadOnly = true;
                this.columnstrPensionSchemeName3.MaxLength = 1;
                
                this.columnstrPensionSchemeRegistryNumber3.ReadOnly = true;
                this.columnstrPensionSchemeRegistryNumber3.MaxLength = 1;
                
                this.columnstrNumberOfEligibleJobholders3.ReadOnly = true;
                this.columnstrNumberOfEligibleJobholders3.MaxLength = 1;
                
                this.columnlngNumberOfEmployeesOnStaging.ReadOnly = true;
                
                this.columnlngNumberOfExistingSchemeMembersOnStaging.ReadOnly = true;
                
                this.columnlngNumberOfTransitionalPeriodAppliedOnStaging.ReadOnly = true;
                
                this.columnstrOtherWorkers.ReadOnly = true;
                
                this.columndtmMaxPostponementDate.ReadOnly = true;
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwDeclarationOfComplianceRow NewvwDeclarationOfComplianceRow() {
                return ((vwDeclarationOfComplianceRow)(this.NewRow()));
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwDeclarationOfComplianceRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(vwDeclarationOfComplianceRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.vwDeclarationOfComplianceRowChanged != null)) {
                    this.vwDeclarationOfComplianceRowChanged(this, new vwDeclarationOfComplianceRowChangeEvent(((vwDeclarationOfComplianceRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.vwDeclarationOfComplianceRowChanging != null)) {
                    this.vwDeclarationOfComplianceRowChanging(this, new vwDeclarationOfComplianceRowChangeEvent(((vwDeclarationOfComplianceRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.vwDeclarationOfComplianceRowDeleted != null)) {
                    this.vwDeclarationOfComplianceRowDeleted(this, new vwDeclarationOfComplianceRowChangeEvent(((vwDeclarationOfComplianceRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.vwDeclarationOfComplianceRowDeleting != null)) {
                    this.vwDeclarationOfComplianceRowDeleting(this, new vwDeclarationOfComplianceRowChangeEvent(((vwDeclarationOfComplianceRow)(e.Row)), e.Action));
                }
            }

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemovevwDeclarationOfComplianceRow(vwDeclarationOfComplianceRow row) {
                this.Rows.Remove(row);
            }
        }
    }
}
