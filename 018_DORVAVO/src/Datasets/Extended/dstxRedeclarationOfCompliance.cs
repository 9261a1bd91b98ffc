/*
 * Defines the in-memory shape of a redeclaration-of-compliance view as one typed table. InitClass
 * fixes its column list, value types, nullability, length caps and read-only flags, and a set of
 * overrides turns the base DataTable row events into typed ones. The base routes row creation
 * through NewRowFromBuilder, so the rows it creates (through NewRow, Fill or ReadXml) are the
 * typed row class. The typed creation method, each event hook's cast and the arrays built from
 * GetRowType all rely on that. Callers create a row, fill it, then add it to Rows; the column
 * rules are checked as values are assigned or as the row joins the table.
 */
namespace DORVAVO.Datasets.Extended {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("dstxRedeclarationOfCompliance")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class dstxRedeclarationOfCompliance : global::System.Data.DataSet {
        
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class vwRedeclarationOfComplianceDataTable : global::System.Data.TypedTableBase<vwRedeclarationOfComplianceRow> {
            
            /// <summary>
            /// Builds the schema in two passes. First each DataColumn is created and added, so its
            /// ordinal equals its place in the sequence below: lngPKCompany is 0, lngFKSection is
            /// 1, and so on. Then the rules are set on the columns already added. Code that fills
            /// rows by position, such as ItemArray or a positional Rows.Add, depends on this order,
            /// so inserting or moving a column shifts every later ordinal. The column fields stay
            /// null until this method has run.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            private void InitClass() {
                // Each column gets a name, a CLR type, a null expression and MappingType.Element.
                // The null expression means it stores values rather than computing them. Element
                // makes WriteXml write the value as a child element of the row rather than as an
                // attribute. The name is the key for lookups by name and for matching incoming
                // data during Fill or ReadXml, so it must match the source column name exactly. An
                // int column stores Int32; a value of another type is converted on assignment, or
                // rejected if it cannot be.
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                // The primary-contact and auto-enrolment contact keys are created as plain int
                // columns; the second pass makes them read-only but leaves them nullable, so a row
                // may carry DBNull here.
                this.columnlngPKPrimaryContact = new global::System.Data.DataColumn("lngPKPrimaryContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPrimaryContact);
                this.columnlngPKAutoEnrolmentContact = new global::System.Data.DataColumn("lngPKAutoEnrolmentContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAutoEnrolmentContact);
                this.columnlngPKPensionFund = new global::System.Data.DataColumn("lngPKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionFund);
                // lngPKBeneficiary is later made non-nullable, while lngPKBeneficiaryType stays
                // nullable and becomes read-only, so only the first of the two must be supplied
                // before a row is added.
                this.columnlngPKBeneficiary = new global::System.Data.DataColumn("lngPKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiary);
                this.columnlngPKBeneficiaryType = new global::System.Data.DataColumn("lngPKBeneficiaryType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiaryType);
                // String columns start here; their caps and flags are set in the second pass, so
                // each column's full definition is split between its creation line and its rule
                // lines further down.
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrMiraRexLetterCode = new global::System.Data.DataColumn("strMiraRexLetterCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMiraRexLetterCode);
                this.columnstrCompaniesHouseNumber = new global::System.Data.DataColumn("strCompaniesHouseNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompaniesHouseNumber);
                // The society and charity number columns are both capped at one character and made
                // read-only later, so only DBNull or a single character fits in either.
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
                // Four PAYE reference columns follow; only the first gets a cap wider than one
                // character in the second pass.
                this.columnstrPAYERef = new global::System.Data.DataColumn("strPAYERef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYERef);
                this.columnstrPAYERef2 = new global::System.Data.DataColumn("strPAYERef2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYERef2);
                this.columnstrPAYERef3 = new global::System.Data.DataColumn("strPAYERef3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYERef3);
                this.columnstrPAYERef4 = new global::System.Data.DataColumn("strPAYERef4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPAYERef4);
                // lngAEPensionType is created as int and later made non-nullable, so unlike most
                // int columns here it needs a value before the row can be added.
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
                // This count is an int, while the matching counts for the second and third schemes
                // (strNumberOfEligibleJobholders2 and 3) are strings, so code reading the counts
                // of all three schemes has to handle two types.
                this.columnlngNumberOfEligibleJobholdersOnReenrolment = new global::System.Data.DataColumn("lngNumberOfEligibleJobholdersOnReenrolment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfEligibleJobholdersOnReenrolment);
                // The second-scheme block runs from here to strNumberOfEligibleJobholders2, 13
                // columns in all. The third block after it repeats the same 13 fields with a 3
                // suffix. Each column in both blocks is later made read-only and capped at one
                // character.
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
                // The third-scheme block has the same layout as the second and gets the same
                // read-only, one-character rules in the second pass.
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
                // These three re-enrolment counts are int columns with no null restriction; the
                // second pass makes them read-only, so a row may leave them as DBNull.
                this.columnlngNumberOfEmployeesOnReenrolment = new global::System.Data.DataColumn("lngNumberOfEmployeesOnReenrolment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfEmployeesOnReenrolment);
                this.columnlngNumberOfWorkersInQualifyingSchemeOnReenrolment = new global::System.Data.DataColumn("lngNumberOfWorkersInQualifyingSchemeOnReenrolment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfWorkersInQualifyingSchemeOnReenrolment);
                this.columnlngNumberOfTransitionalPeriodAppliedOnReenrolment = new global::System.Data.DataColumn("lngNumberOfTransitionalPeriodAppliedOnReenrolment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfTransitionalPeriodAppliedOnReenrolment);
                // Despite its prefix this column is created with type int, so it stores Int32
                // values: text that cannot be converted to a number is rejected, and readers must
                // treat the value as an integer.
                this.columnstrOtherWorkers = new global::System.Data.DataColumn("strOtherWorkers", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOtherWorkers);
                // The list ends with two DateTime columns. dtmReEnrolmentDate becomes read-only
                // but stays nullable, while dtmThreeYearAnniversary stays editable but becomes
                // required, so a new row may leave the re-enrolment date empty but not the
                // anniversary.
                this.columndtmReEnrolmentDate = new global::System.Data.DataColumn("dtmReEnrolmentDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmReEnrolmentDate);
                this.columndtmThreeYearAnniversary = new global::System.Data.DataColumn("dtmThreeYearAnniversary", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmThreeYearAnniversary);
                // The second pass starts here. Each rule is set on an existing column, and
                // changing a rule later on a table that already holds rows checks those rows at
                // that moment; for example, turning AllowDBNull off while a row holds DBNull in
                // that column throws.
                this.columnlngPKCompany.AllowDBNull = false;
                // Non-nullable columns: lngPKCompany, lngFKSection, lngPKPensionFund,
                // lngPKBeneficiary, strMiraRexLetterCode, strCompaniesHouseNumber,
                // lngAEPensionType, strBeneficiary, strPensionSchemeRegistryNumber and
                // dtmThreeYearAnniversary. If any of them is DBNull when the row is added, a
                // NoNullAllowedException is raised.
                this.columnlngFKSection.AllowDBNull = false;
                // Read-only columns keep the default nullability. Fill and Load still populate
                // them, but assigning a new value to an existing row's read-only column raises
                // ReadOnlyException. Code that edits rows of this table can therefore change only
                // the non-read-only columns.
                this.columnlngPKPrimaryContact.ReadOnly = true;
                this.columnlngPKAutoEnrolmentContact.ReadOnly = true;
                // lngPKPensionFund and lngPKBeneficiary are required but not read-only, so they
                // must be set on a new row and can still be changed afterwards.
                this.columnlngPKPensionFund.AllowDBNull = false;
                this.columnlngPKBeneficiary.AllowDBNull = false;
                this.columnlngPKBeneficiaryType.ReadOnly = true;
                // MaxLength caps a string's length in characters. strCompanyName takes up to 50,
                // so a 51-character name is rejected with an exception, while DBNull is still
                // accepted because this column keeps the default nullability.
                this.columnstrCompanyName.MaxLength = 50;
                // The letter code and the companies house number are required and capped at 10
                // characters each; an 11-character value fails even though the column accepts it
                // as a string type.
                this.columnstrMiraRexLetterCode.AllowDBNull = false;
                this.columnstrMiraRexLetterCode.MaxLength = 10;
                this.columnstrCompaniesHouseNumber.AllowDBNull = false;
                this.columnstrCompaniesHouseNumber.MaxLength = 10;
                this.columnstrIndustrialAndProvidentSocietyNumber.ReadOnly = true;
                // A cap of 1 lets through only DBNull or a single-character string; for example,
                // "12345" here would be rejected, so any source feeding this column must supply at
                // most one character.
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
                // The job title and preferred-email columns are also capped at one character,
                // unlike the 50-character name columns before them.
                this.columnstrPrimaryContactJobTitle.MaxLength = 1;
                this.columnstrPrimaryContactEmailPreferred.ReadOnly = true;
                this.columnstrPrimaryContactEmailPreferred.MaxLength = 1;
                this.columnstrPrimaryContactWorkEmailAddress.ReadOnly = true;
                // The work email column takes up to 255 characters, the widest cap in the table.
                this.columnstrPrimaryContactWorkEmailAddress.MaxLength = 255;
                this.columnstrPrimaryContactAddress1.ReadOnly = true;
                this.columnstrPrimaryContactAddress1.MaxLength = 50;
                this.columnstrPrimaryContactAddress2.ReadOnly = true;
                this.columnstrPrimaryContactAddress2.MaxLength = 50;
                this.columnstrPrimaryContactAddress3.ReadOnly = true;
                this.columnstrPrimaryContactAddress3.MaxLength = 50;
                this.columnstrPrimaryContactAddress4.ReadOnly = true;
                this.columnstrPrimaryContactAddress4.MaxLength = 50;
                // The employer county and country also take at most one character and are
                // read-only.
                this.columnstrEmployerCounty.ReadOnly = true;
                this.columnstrEmployerCounty.MaxLength = 1;
                this.columnstrEmployerCountry.ReadOnly = true;
                this.columnstrEmployerCountry.MaxLength = 1;
                this.columnstrPrimaryContactPostCode.ReadOnly = true;
                // Postcodes here and for the beneficiary are capped at 9 characters; a value like
                // "AB12 3CDE" has 9 and fits, while a 10-character value is rejected.
                this.columnstrPrimaryContactPostCode.MaxLength = 9;
                this.columnstrPAYERef.ReadOnly = true;
                // strPAYERef allows 28 characters, while strPAYERef2 to strPAYERef4 allow one
                // each, so only the first reference can hold more than one character.
                this.columnstrPAYERef.MaxLength = 28;
                this.columnstrPAYERef2.ReadOnly = true;
                this.columnstrPAYERef2.MaxLength = 1;
                this.columnstrPAYERef3.ReadOnly = true;
                this.columnstrPAYERef3.MaxLength = 1;
                this.columnstrPAYERef4.ReadOnly = true;
                this.columnstrPAYERef4.MaxLength = 1;
                // lngAEPensionType is required but has no length cap, since caps apply only to
                // string columns.
                this.columnlngAEPensionType.AllowDBNull = false;
                // strSchemeRef stays writable and nullable, with a 25-character cap.
                this.columnstrSchemeRef.MaxLength = 25;
                // strBeneficiary must hold a non-null string of at most 100 characters by the time
                // the row is added.
                this.columnstrBeneficiary.AllowDBNull = false;
                this.columnstrBeneficiary.MaxLength = 100;
                // The beneficiary address block is read-only. Its address lines take 50 characters
                // each, and its county and country take one character each.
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
                // strPensionFundName is writable and nullable, with a 40-character cap.
                this.columnstrPensionFundName.MaxLength = 40;
                // The first scheme's registry number is required and up to 10 characters long; the
                // registry numbers for schemes 2 and 3 are instead read-only, nullable and one
                // character wide.
                this.columnstrPensionSchemeRegistryNumber.AllowDBNull = false;
                this.columnstrPensionSchemeRegistryNumber.MaxLength = 10;
                // A read-only int with no MaxLength, as length caps apply only to string columns.
                this.columnlngNumberOfEligibleJobholdersOnReenrolment.ReadOnly = true;
                // Second-scheme columns: each one gets the read-only flag and a one-character cap,
                // so this block can only be loaded, not edited, and holds at most one character
                // per field.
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
                // Third-scheme columns get exactly the same rules as the second-scheme block
                // above.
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
                // The remaining counts, strOtherWorkers and dtmReEnrolmentDate are read-only and
                // nullable, and none of them gets a length cap because none is a string column.
                this.columnlngNumberOfEmployeesOnReenrolment.ReadOnly = true;
                this.columnlngNumberOfWorkersInQualifyingSchemeOnReenrolment.ReadOnly = true;
                this.columnlngNumberOfTransitionalPeriodAppliedOnReenrolment.ReadOnly = true;
                this.columnstrOtherWorkers.ReadOnly = true;
                this.columndtmReEnrolmentDate.ReadOnly = true;
                // Of the two dates only this one stays writable, so code editing an existing row
                // can change the anniversary but not the re-enrolment date.
                this.columndtmThreeYearAnniversary.AllowDBNull = false;
            }
            
            /// <summary>
            /// Returns a new detached row that carries this table's schema and column defaults.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public vwRedeclarationOfComplianceRow NewvwRedeclarationOfComplianceRow() {
                // NewRow hands creation to the NewRowFromBuilder override below, which is why this
                // cast holds. The row joins Rows only when passed to Rows.Add, and the non-null
                // rules are checked then, not here.
                return ((vwRedeclarationOfComplianceRow)(this.NewRow()));
            }

            /// <summary>
            /// Runs after a row change has been applied, whether an add, an edit, a commit or a
            /// rollback.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                // Calling the base first means handlers on the untyped RowChanged event run before
                // the typed event.
                base.OnRowChanged(e);
                // The null check skips raising the typed event when nothing is subscribed.
                // e.Action tells handlers which kind of change occurred, such as Add or Change.
                if ((this.vwRedeclarationOfComplianceRowChanged != null)) {
                    // The cast of e.Row relies on the rows of this table being built by
                    // NewRowFromBuilder.
                    this.vwRedeclarationOfComplianceRowChanged(this, new vwRedeclarationOfComplianceRowChangeEvent(((vwRedeclarationOfComplianceRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Runs before a change is applied; an exception from either the untyped or the typed
            /// handler propagates out and stops the change, so handlers here can veto an add or
            /// edit.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.vwRedeclarationOfComplianceRowChanging != null)) {
                    this.vwRedeclarationOfComplianceRowChanging(this, new vwRedeclarationOfComplianceRowChangeEvent(((vwRedeclarationOfComplianceRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Runs after Delete has acted on the row; for a row that had original values, its
            /// current values can no longer be read, so handlers must ask for the Original version.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.vwRedeclarationOfComplianceRowDeleted != null)) {
                    this.vwRedeclarationOfComplianceRowDeleted(this, new vwRedeclarationOfComplianceRowChangeEvent(((vwRedeclarationOfComplianceRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Runs before the delete takes effect, so handlers can still read the row's current
            /// values, and throwing here stops the delete.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.vwRedeclarationOfComplianceRowDeleting != null)) {
                    this.vwRedeclarationOfComplianceRowDeleting(this, new vwRedeclarationOfComplianceRowChangeEvent(((vwRedeclarationOfComplianceRow)(e.Row)), e.Action));
                }
            }
            
            /// <summary>
            /// Rows.Remove deletes the row and accepts that deletion at once. The row therefore
            /// leaves the table outright instead of staying in the Deleted state, and a DataAdapter
            /// update will not send a delete for it.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            public void RemovevwRedeclarationOfComplianceRow(vwRedeclarationOfComplianceRow row) {
                // The Deleting and Deleted hooks above still fire during this removal, so typed
                // delete handlers see rows removed this way too.
                this.Rows.Remove(row);
            }
            
            /// <summary>
            /// The base calls this each time it needs a fresh row object, including for NewRow,
            /// Fill, Load and ReadXml, so every row stored in this table is the typed row class.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwRedeclarationOfComplianceRow(builder);
            }
            
            /// <summary>
            /// Reports the row class to the base, which uses it to create typed row arrays, so
            /// results such as those from Select can be cast to arrays of
            /// vwRedeclarationOfComplianceRow.
            /// </summary>
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            protected override global::System.Type GetRowType() {
                return typeof(vwRedeclarationOfComplianceRow);
            }
        }
    }
}

#pragma warning restore 1591
