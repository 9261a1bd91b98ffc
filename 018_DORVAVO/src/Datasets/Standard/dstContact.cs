// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstContact : global::System.Data.DataSet {
        private tblContactDataTable tabletblContact;

        public dstContact() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblContactDataTable tblContact { get { return this.tabletblContact; } }

        public override global::System.Data.DataSet Clone() {
            dstContact cln = ((dstContact)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblContact = ((tblContactDataTable)(base.Tables["tblContact"]));
            if ((this.tabletblContact != null)) {
                this.tabletblContact.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstContact";
            this.tabletblContact = new tblContactDataTable();
            base.Tables.Add(this.tabletblContact);
        }

        public partial class tblContactDataTable : global::System.Data.TypedTableBase<tblContactRow> {
            private global::System.Data.DataColumn columnlngPKContact;
            private global::System.Data.DataColumn columnstrInvoicePrefix;
            private global::System.Data.DataColumn columnstrInvoiceSuffix;
            private global::System.Data.DataColumn columnlngFKLUTitle;
            private global::System.Data.DataColumn columnlngInvoiceNumberSeed;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForename;
            private global::System.Data.DataColumn columnstrEmail;
            private global::System.Data.DataColumn columnstrEmailType;
            private global::System.Data.DataColumn columnblnEmailPreferred;
            private global::System.Data.DataColumn columnstrTelephoneNumber;
            private global::System.Data.DataColumn columnblnTelephoneMobile;
            private global::System.Data.DataColumn columnstrTelephoneType;
            private global::System.Data.DataColumn columnblnTelephonePreferred;
            private global::System.Data.DataColumn columnstrTelephoneExtension;
            private global::System.Data.DataColumn columnstrFaxNumber;
            private global::System.Data.DataColumn columnblnFaxMobile;
            private global::System.Data.DataColumn columnstrFaxType;
            private global::System.Data.DataColumn columnblnFaxPreferred;
            private global::System.Data.DataColumn columnstrFaxExtension;
            private global::System.Data.DataColumn columnblnBureau;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrBacsNo;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrCountry;
            private global::System.Data.DataColumn columnstrLogoLocation;
            private global::System.Data.DataColumn columnstrWebsite;
            private global::System.Data.DataColumn columnstrWorkTimes;
            private global::System.Data.DataColumn columnstrSignature;
            private global::System.Data.DataColumn columnstrFooter;
            private global::System.Data.DataColumn columnimgLogo;
            private global::System.Data.DataColumn columnstrEmailSubject;
            private global::System.Data.DataColumn columnstrEmailMessage;
            private global::System.Data.DataColumn columnstrCompanyEmailSubject;
            private global::System.Data.DataColumn columnstrCompanyEmailMessage;
            private global::System.Data.DataColumn columnstrCompaniesHouseNumber;
            private global::System.Data.DataColumn columnstrVATNo;
            private global::System.Data.DataColumn columnstrInvoicePaymentMessage;
            private global::System.Data.DataColumn columnstrInvoiceFooter;
            private global::System.Data.DataColumn columnlngFKPriceList;
            private global::System.Data.DataColumn columnstrInvoiceLogoLocation;
            private global::System.Data.DataColumn columnimgInvoiceLogo;

            public tblContactDataTable() {
                this.TableName = "tblContact";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKContactColumn { get { return this.columnlngPKContact; } }
            public global::System.Data.DataColumn strInvoicePrefixColumn { get { return this.columnstrInvoicePrefix; } }
            public global::System.Data.DataColumn strInvoiceSuffixColumn { get { return this.columnstrInvoiceSuffix; } }
            public global::System.Data.DataColumn lngFKLUTitleColumn { get { return this.columnlngFKLUTitle; } }
            public global::System.Data.DataColumn lngInvoiceNumberSeedColumn { get { return this.columnlngInvoiceNumberSeed; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenameColumn { get { return this.columnstrForename; } }
            public global::System.Data.DataColumn strEmailColumn { get { return this.columnstrEmail; } }
            public global::System.Data.DataColumn strEmailTypeColumn { get { return this.columnstrEmailType; } }
            public global::System.Data.DataColumn blnEmailPreferredColumn { get { return this.columnblnEmailPreferred; } }
            public global::System.Data.DataColumn strTelephoneNumberColumn { get { return this.columnstrTelephoneNumber; } }
            public global::System.Data.DataColumn blnTelephoneMobileColumn { get { return this.columnblnTelephoneMobile; } }
            public global::System.Data.DataColumn strTelephoneTypeColumn { get { return this.columnstrTelephoneType; } }
            public global::System.Data.DataColumn blnTelephonePreferredColumn { get { return this.columnblnTelephonePreferred; } }
            public global::System.Data.DataColumn strTelephoneExtensionColumn { get { return this.columnstrTelephoneExtension; } }
            public global::System.Data.DataColumn strFaxNumberColumn { get { return this.columnstrFaxNumber; } }
            public global::System.Data.DataColumn blnFaxMobileColumn { get { return this.columnblnFaxMobile; } }
            public global::System.Data.DataColumn strFaxTypeColumn { get { return this.columnstrFaxType; } }
            public global::System.Data.DataColumn blnFaxPreferredColumn { get { return this.columnblnFaxPreferred; } }
            public global::System.Data.DataColumn strFaxExtensionColumn { get { return this.columnstrFaxExtension; } }
            public global::System.Data.DataColumn blnBureauColumn { get { return this.columnblnBureau; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strBacsNoColumn { get { return this.columnstrBacsNo; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strCountryColumn { get { return this.columnstrCountry; } }
            public global::System.Data.DataColumn strLogoLocationColumn { get { return this.columnstrLogoLocation; } }
            public global::System.Data.DataColumn strWebsiteColumn { get { return this.columnstrWebsite; } }
            public global::System.Data.DataColumn strWorkTimesColumn { get { return this.columnstrWorkTimes; } }
            public global::System.Data.DataColumn strSignatureColumn { get { return this.columnstrSignature; } }
            public global::System.Data.DataColumn strFooterColumn { get { return this.columnstrFooter; } }
            public global::System.Data.DataColumn imgLogoColumn { get { return this.columnimgLogo; } }
            public global::System.Data.DataColumn strEmailSubjectColumn { get { return this.columnstrEmailSubject; } }
            public global::System.Data.DataColumn strEmailMessageColumn { get { return this.columnstrEmailMessage; } }
            public global::System.Data.DataColumn strCompanyEmailSubjectColumn { get { return this.columnstrCompanyEmailSubject; } }
            public global::System.Data.DataColumn strCompanyEmailMessageColumn { get { return this.columnstrCompanyEmailMessage; } }
            public global::System.Data.DataColumn strCompaniesHouseNumberColumn { get { return this.columnstrCompaniesHouseNumber; } }
            public global::System.Data.DataColumn strVATNoColumn { get { return this.columnstrVATNo; } }
            public global::System.Data.DataColumn strInvoicePaymentMessageColumn { get { return this.columnstrInvoicePaymentMessage; } }
            public global::System.Data.DataColumn strInvoiceFooterColumn { get { return this.columnstrInvoiceFooter; } }
            public global::System.Data.DataColumn lngFKPriceListColumn { get { return this.columnlngFKPriceList; } }
            public global::System.Data.DataColumn strInvoiceLogoLocationColumn { get { return this.columnstrInvoiceLogoLocation; } }
            public global::System.Data.DataColumn imgInvoiceLogoColumn { get { return this.columnimgInvoiceLogo; } }

            public int Count { get { return this.Rows.Count; } }

            public tblContactRow this[int index] { get { return ((tblContactRow)(this.Rows[index])); } }

            public void AddtblContactRow(tblContactRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblContactDataTable cln = ((tblContactDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblContactDataTable(); }

            internal void InitVars() {
                this.columnlngPKContact = base.Columns["lngPKContact"];
                this.columnstrInvoicePrefix = base.Columns["strInvoicePrefix"];
                this.columnstrInvoiceSuffix = base.Columns["strInvoiceSuffix"];
                this.columnlngFKLUTitle = base.Columns["lngFKLUTitle"];
                this.columnlngInvoiceNumberSeed = base.Columns["lngInvoiceNumberSeed"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForename = base.Columns["strForename"];
                this.columnstrEmail = base.Columns["strEmail"];
                this.columnstrEmailType = base.Columns["strEmailType"];
                this.columnblnEmailPreferred = base.Columns["blnEmailPreferred"];
                this.columnstrTelephoneNumber = base.Columns["strTelephoneNumber"];
                this.columnblnTelephoneMobile = base.Columns["blnTelephoneMobile"];
                this.columnstrTelephoneType = base.Columns["strTelephoneType"];
                this.columnblnTelephonePreferred = base.Columns["blnTelephonePreferred"];
                this.columnstrTelephoneExtension = base.Columns["strTelephoneExtension"];
                this.columnstrFaxNumber = base.Columns["strFaxNumber"];
                this.columnblnFaxMobile = base.Columns["blnFaxMobile"];
                this.columnstrFaxType = base.Columns["strFaxType"];
                this.columnblnFaxPreferred = base.Columns["blnFaxPreferred"];
                this.columnstrFaxExtension = base.Columns["strFaxExtension"];
                this.columnblnBureau = base.Columns["blnBureau"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrBacsNo = base.Columns["strBacsNo"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrCountry = base.Columns["strCountry"];
                this.columnstrLogoLocation = base.Columns["strLogoLocation"];
                this.columnstrWebsite = base.Columns["strWebsite"];
                this.columnstrWorkTimes = base.Columns["strWorkTimes"];
                this.columnstrSignature = base.Columns["strSignature"];
                this.columnstrFooter = base.Columns["strFooter"];
                this.columnimgLogo = base.Columns["imgLogo"];
                this.columnstrEmailSubject = base.Columns["strEmailSubject"];
                this.columnstrEmailMessage = base.Columns["strEmailMessage"];
                this.columnstrCompanyEmailSubject = base.Columns["strCompanyEmailSubject"];
                this.columnstrCompanyEmailMessage = base.Columns["strCompanyEmailMessage"];
                this.columnstrCompaniesHouseNumber = base.Columns["strCompaniesHouseNumber"];
                this.columnstrVATNo = base.Columns["strVATNo"];
                this.columnstrInvoicePaymentMessage = base.Columns["strInvoicePaymentMessage"];
                this.columnstrInvoiceFooter = base.Columns["strInvoiceFooter"];
                this.columnlngFKPriceList = base.Columns["lngFKPriceList"];
                this.columnstrInvoiceLogoLocation = base.Columns["strInvoiceLogoLocation"];
                this.columnimgInvoiceLogo = base.Columns["imgInvoiceLogo"];
            }

            private void InitClass() {
                this.columnlngPKContact = new global::System.Data.DataColumn("lngPKContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKContact);
                this.columnstrInvoicePrefix = new global::System.Data.DataColumn("strInvoicePrefix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoicePrefix);
                this.columnstrInvoiceSuffix = new global::System.Data.DataColumn("strInvoiceSuffix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceSuffix);
                this.columnlngFKLUTitle = new global::System.Data.DataColumn("lngFKLUTitle", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUTitle);
                this.columnlngInvoiceNumberSeed = new global::System.Data.DataColumn("lngInvoiceNumberSeed", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngInvoiceNumberSeed);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForename = new global::System.Data.DataColumn("strForename", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForename);
                this.columnstrEmail = new global::System.Data.DataColumn("strEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmail);
                this.columnstrEmailType = new global::System.Data.DataColumn("strEmailType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailType);
                this.columnblnEmailPreferred = new global::System.Data.DataColumn("blnEmailPreferred", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmailPreferred);
                this.columnstrTelephoneNumber = new global::System.Data.DataColumn("strTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTelephoneNumber);
                this.columnblnTelephoneMobile = new global::System.Data.DataColumn("blnTelephoneMobile", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTelephoneMobile);
                this.columnstrTelephoneType = new global::System.Data.DataColumn("strTelephoneType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTelephoneType);
                this.columnblnTelephonePreferred = new global::System.Data.DataColumn("blnTelephonePreferred", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTelephonePreferred);
                this.columnstrTelephoneExtension = new global::System.Data.DataColumn("strTelephoneExtension", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTelephoneExtension);
                this.columnstrFaxNumber = new global::System.Data.DataColumn("strFaxNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFaxNumber);
                this.columnblnFaxMobile = new global::System.Data.DataColumn("blnFaxMobile", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFaxMobile);
                this.columnstrFaxType = new global::System.Data.DataColumn("strFaxType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFaxType);
                this.columnblnFaxPreferred = new global::System.Data.DataColumn("blnFaxPreferred", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFaxPreferred);
                this.columnstrFaxExtension = new global::System.Data.DataColumn("strFaxExtension", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFaxExtension);
                this.columnblnBureau = new global::System.Data.DataColumn("blnBureau", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBureau);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrBacsNo = new global::System.Data.DataColumn("strBacsNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBacsNo);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress4);
                this.columnstrPostcode = new global::System.Data.DataColumn("strPostcode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostcode);
                this.columnstrCountry = new global::System.Data.DataColumn("strCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCountry);
                this.columnstrLogoLocation = new global::System.Data.DataColumn("strLogoLocation", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLogoLocation);
                this.columnstrWebsite = new global::System.Data.DataColumn("strWebsite", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWebsite);
                this.columnstrWorkTimes = new global::System.Data.DataColumn("strWorkTimes", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWorkTimes);
                this.columnstrSignature = new global::System.Data.DataColumn("strSignature", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSignature);
                this.columnstrFooter = new global::System.Data.DataColumn("strFooter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFooter);
                this.columnimgLogo = new global::System.Data.DataColumn("imgLogo", typeof(byte[]), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnimgLogo);
                this.columnstrEmailSubject = new global::System.Data.DataColumn("strEmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailSubject);
                this.columnstrEmailMessage = new global::System.Data.DataColumn("strEmailMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailMessage);
                this.columnstrCompanyEmailSubject = new global::System.Data.DataColumn("strCompanyEmailSubject", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyEmailSubject);
                this.columnstrCompanyEmailMessage = new global::System.Data.DataColumn("strCompanyEmailMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyEmailMessage);
                this.columnstrCompaniesHouseNumber = new global::System.Data.DataColumn("strCompaniesHouseNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompaniesHouseNumber);
                this.columnstrVATNo = new global::System.Data.DataColumn("strVATNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVATNo);
                this.columnstrInvoicePaymentMessage = new global::System.Data.DataColumn("strInvoicePaymentMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoicePaymentMessage);
                this.columnstrInvoiceFooter = new global::System.Data.DataColumn("strInvoiceFooter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceFooter);
                this.columnlngFKPriceList = new global::System.Data.DataColumn("lngFKPriceList", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPriceList);
                this.columnstrInvoiceLogoLocation = new global::System.Data.DataColumn("strInvoiceLogoLocation", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceLogoLocation);
                this.columnimgInvoiceLogo = new global::System.Data.DataColumn("imgInvoiceLogo", typeof(byte[]), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnimgInvoiceLogo);
            }

            public tblContactRow NewtblContactRow() { return ((tblContactRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblContactRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblContactRow); }
        }

        public partial class tblContactRow : global::System.Data.DataRow {
            private tblContactDataTable tabletblContact;

            internal tblContactRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblContact = ((tblContactDataTable)(this.Table)); }

            public int lngPKContact {
                get {
                    try { return ((int)(this[this.tabletblContact.lngPKContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKContact' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.lngPKContactColumn] = value; }
            }

            public string strInvoicePrefix {
                get {
                    try { return ((string)(this[this.tabletblContact.strInvoicePrefixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoicePrefix' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strInvoicePrefixColumn] = value; }
            }

            public string strInvoiceSuffix {
                get {
                    try { return ((string)(this[this.tabletblContact.strInvoiceSuffixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceSuffix' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strInvoiceSuffixColumn] = value; }
            }

            public int lngFKLUTitle {
                get {
                    try { return ((int)(this[this.tabletblContact.lngFKLUTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTitle' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.lngFKLUTitleColumn] = value; }
            }

            public int lngInvoiceNumberSeed {
                get {
                    try { return ((int)(this[this.tabletblContact.lngInvoiceNumberSeedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngInvoiceNumberSeed' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.lngInvoiceNumberSeedColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblContact.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strSurnameColumn] = value; }
            }

            public string strForename {
                get {
                    try { return ((string)(this[this.tabletblContact.strForenameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForename' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strForenameColumn] = value; }
            }

            public string strEmail {
                get {
                    try { return ((string)(this[this.tabletblContact.strEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmail' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strEmailColumn] = value; }
            }

            public string strEmailType {
                get {
                    try { return ((string)(this[this.tabletblContact.strEmailTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailType' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strEmailTypeColumn] = value; }
            }

            public bool blnEmailPreferred {
                get {
                    try { return ((bool)(this[this.tabletblContact.blnEmailPreferredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmailPreferred' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.blnEmailPreferredColumn] = value; }
            }

            public string strTelephoneNumber {
                get {
                    try { return ((string)(this[this.tabletblContact.strTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTelephoneNumber' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strTelephoneNumberColumn] = value; }
            }

            public bool blnTelephoneMobile {
                get {
                    try { return ((bool)(this[this.tabletblContact.blnTelephoneMobileColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTelephoneMobile' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.blnTelephoneMobileColumn] = value; }
            }

            public string strTelephoneType {
                get {
                    try { return ((string)(this[this.tabletblContact.strTelephoneTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTelephoneType' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strTelephoneTypeColumn] = value; }
            }

            public bool blnTelephonePreferred {
                get {
                    try { return ((bool)(this[this.tabletblContact.blnTelephonePreferredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTelephonePreferred' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.blnTelephonePreferredColumn] = value; }
            }

            public string strTelephoneExtension {
                get {
                    try { return ((string)(this[this.tabletblContact.strTelephoneExtensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTelephoneExtension' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strTelephoneExtensionColumn] = value; }
            }

            public string strFaxNumber {
                get {
                    try { return ((string)(this[this.tabletblContact.strFaxNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFaxNumber' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strFaxNumberColumn] = value; }
            }

            public bool blnFaxMobile {
                get {
                    try { return ((bool)(this[this.tabletblContact.blnFaxMobileColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFaxMobile' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.blnFaxMobileColumn] = value; }
            }

            public string strFaxType {
                get {
                    try { return ((string)(this[this.tabletblContact.strFaxTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFaxType' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strFaxTypeColumn] = value; }
            }

            public bool blnFaxPreferred {
                get {
                    try { return ((bool)(this[this.tabletblContact.blnFaxPreferredColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFaxPreferred' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.blnFaxPreferredColumn] = value; }
            }

            public string strFaxExtension {
                get {
                    try { return ((string)(this[this.tabletblContact.strFaxExtensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFaxExtension' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strFaxExtensionColumn] = value; }
            }

            public bool blnBureau {
                get {
                    try { return ((bool)(this[this.tabletblContact.blnBureauColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBureau' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.blnBureauColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblContact.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strCompanyNameColumn] = value; }
            }

            public string strBacsNo {
                get {
                    try { return ((string)(this[this.tabletblContact.strBacsNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBacsNo' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strBacsNoColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblContact.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblContact.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblContact.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblContact.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tabletblContact.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strPostcodeColumn] = value; }
            }

            public string strCountry {
                get {
                    try { return ((string)(this[this.tabletblContact.strCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCountry' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strCountryColumn] = value; }
            }

            public string strLogoLocation {
                get {
                    try { return ((string)(this[this.tabletblContact.strLogoLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLogoLocation' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strLogoLocationColumn] = value; }
            }

            public string strWebsite {
                get {
                    try { return ((string)(this[this.tabletblContact.strWebsiteColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWebsite' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strWebsiteColumn] = value; }
            }

            public string strWorkTimes {
                get {
                    try { return ((string)(this[this.tabletblContact.strWorkTimesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWorkTimes' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strWorkTimesColumn] = value; }
            }

            public string strSignature {
                get {
                    try { return ((string)(this[this.tabletblContact.strSignatureColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSignature' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strSignatureColumn] = value; }
            }

            public string strFooter {
                get {
                    try { return ((string)(this[this.tabletblContact.strFooterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFooter' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strFooterColumn] = value; }
            }

            public byte[] imgLogo {
                get {
                    try { return ((byte[])(this[this.tabletblContact.imgLogoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'imgLogo' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.imgLogoColumn] = value; }
            }

            public string strEmailSubject {
                get {
                    try { return ((string)(this[this.tabletblContact.strEmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailSubject' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strEmailSubjectColumn] = value; }
            }

            public string strEmailMessage {
                get {
                    try { return ((string)(this[this.tabletblContact.strEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailMessage' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strEmailMessageColumn] = value; }
            }

            public string strCompanyEmailSubject {
                get {
                    try { return ((string)(this[this.tabletblContact.strCompanyEmailSubjectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyEmailSubject' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strCompanyEmailSubjectColumn] = value; }
            }

            public string strCompanyEmailMessage {
                get {
                    try { return ((string)(this[this.tabletblContact.strCompanyEmailMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyEmailMessage' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strCompanyEmailMessageColumn] = value; }
            }

            public string strCompaniesHouseNumber {
                get {
                    try { return ((string)(this[this.tabletblContact.strCompaniesHouseNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompaniesHouseNumber' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strCompaniesHouseNumberColumn] = value; }
            }

            public string strVATNo {
                get {
                    try { return ((string)(this[this.tabletblContact.strVATNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVATNo' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strVATNoColumn] = value; }
            }

            public string strInvoicePaymentMessage {
                get {
                    try { return ((string)(this[this.tabletblContact.strInvoicePaymentMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoicePaymentMessage' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strInvoicePaymentMessageColumn] = value; }
            }

            public string strInvoiceFooter {
                get {
                    try { return ((string)(this[this.tabletblContact.strInvoiceFooterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceFooter' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strInvoiceFooterColumn] = value; }
            }

            public int lngFKPriceList {
                get {
                    try { return ((int)(this[this.tabletblContact.lngFKPriceListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPriceList' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.lngFKPriceListColumn] = value; }
            }

            public string strInvoiceLogoLocation {
                get {
                    try { return ((string)(this[this.tabletblContact.strInvoiceLogoLocationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceLogoLocation' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.strInvoiceLogoLocationColumn] = value; }
            }

            public byte[] imgInvoiceLogo {
                get {
                    try { return ((byte[])(this[this.tabletblContact.imgInvoiceLogoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'imgInvoiceLogo' in table 'tblContact' is DBNull.", e); }
                }
                set { this[this.tabletblContact.imgInvoiceLogoColumn] = value; }
            }
        }
    }
}
