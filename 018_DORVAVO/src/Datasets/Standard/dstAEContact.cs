// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAEContact : global::System.Data.DataSet {
        private tblAEContactDataTable tabletblAEContact;

        public dstAEContact() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAEContactDataTable tblAEContact { get { return this.tabletblAEContact; } }

        public override global::System.Data.DataSet Clone() {
            dstAEContact cln = ((dstAEContact)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAEContact = ((tblAEContactDataTable)(base.Tables["tblAEContact"]));
            if ((this.tabletblAEContact != null)) {
                this.tabletblAEContact.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAEContact";
            this.tabletblAEContact = new tblAEContactDataTable();
            base.Tables.Add(this.tabletblAEContact);
        }

        public partial class tblAEContactDataTable : global::System.Data.TypedTableBase<tblAEContactRow> {
            private global::System.Data.DataColumn columnlngPKAEContact;
            private global::System.Data.DataColumn columnlngFKLUTitle;
            private global::System.Data.DataColumn columnlngContactType;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForename;
            private global::System.Data.DataColumn columnstrEmail;
            private global::System.Data.DataColumn columnstrTelephoneNumber;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrCountry;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngWPKAEContact;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;

            public tblAEContactDataTable() {
                this.TableName = "tblAEContact";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAEContactColumn { get { return this.columnlngPKAEContact; } }
            public global::System.Data.DataColumn lngFKLUTitleColumn { get { return this.columnlngFKLUTitle; } }
            public global::System.Data.DataColumn lngContactTypeColumn { get { return this.columnlngContactType; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenameColumn { get { return this.columnstrForename; } }
            public global::System.Data.DataColumn strEmailColumn { get { return this.columnstrEmail; } }
            public global::System.Data.DataColumn strTelephoneNumberColumn { get { return this.columnstrTelephoneNumber; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strCountryColumn { get { return this.columnstrCountry; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngWPKAEContactColumn { get { return this.columnlngWPKAEContact; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAEContactRow this[int index] { get { return ((tblAEContactRow)(this.Rows[index])); } }

            public void AddtblAEContactRow(tblAEContactRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAEContactDataTable cln = ((tblAEContactDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAEContactDataTable(); }

            internal void InitVars() {
                this.columnlngPKAEContact = base.Columns["lngPKAEContact"];
                this.columnlngFKLUTitle = base.Columns["lngFKLUTitle"];
                this.columnlngContactType = base.Columns["lngContactType"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForename = base.Columns["strForename"];
                this.columnstrEmail = base.Columns["strEmail"];
                this.columnstrTelephoneNumber = base.Columns["strTelephoneNumber"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrCountry = base.Columns["strCountry"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngWPKAEContact = base.Columns["lngWPKAEContact"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
            }

            private void InitClass() {
                this.columnlngPKAEContact = new global::System.Data.DataColumn("lngPKAEContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAEContact);
                this.columnlngFKLUTitle = new global::System.Data.DataColumn("lngFKLUTitle", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUTitle);
                this.columnlngContactType = new global::System.Data.DataColumn("lngContactType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngContactType);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForename = new global::System.Data.DataColumn("strForename", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForename);
                this.columnstrEmail = new global::System.Data.DataColumn("strEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmail);
                this.columnstrTelephoneNumber = new global::System.Data.DataColumn("strTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTelephoneNumber);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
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
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngWPKAEContact = new global::System.Data.DataColumn("lngWPKAEContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKAEContact);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
            }

            public tblAEContactRow NewtblAEContactRow() { return ((tblAEContactRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAEContactRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAEContactRow); }
        }

        public partial class tblAEContactRow : global::System.Data.DataRow {
            private tblAEContactDataTable tabletblAEContact;

            internal tblAEContactRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAEContact = ((tblAEContactDataTable)(this.Table)); }

            public int lngPKAEContact {
                get {
                    try { return ((int)(this[this.tabletblAEContact.lngPKAEContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAEContact' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.lngPKAEContactColumn] = value; }
            }

            public int lngFKLUTitle {
                get {
                    try { return ((int)(this[this.tabletblAEContact.lngFKLUTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTitle' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.lngFKLUTitleColumn] = value; }
            }

            public int lngContactType {
                get {
                    try { return ((int)(this[this.tabletblAEContact.lngContactTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngContactType' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.lngContactTypeColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strSurnameColumn] = value; }
            }

            public string strForename {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strForenameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForename' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strForenameColumn] = value; }
            }

            public string strEmail {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmail' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strEmailColumn] = value; }
            }

            public string strTelephoneNumber {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTelephoneNumber' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strTelephoneNumberColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strCompanyNameColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strPostcodeColumn] = value; }
            }

            public string strCountry {
                get {
                    try { return ((string)(this[this.tabletblAEContact.strCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCountry' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.strCountryColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblAEContact.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.lngFKCompanyColumn] = value; }
            }

            public int lngWPKAEContact {
                get {
                    try { return ((int)(this[this.tabletblAEContact.lngWPKAEContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKAEContact' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.lngWPKAEContactColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblAEContact.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblAEContact' is DBNull.", e); }
                }
                set { this[this.tabletblAEContact.lngenmPortalRowStatusColumn] = value; }
            }
        }
    }
}
