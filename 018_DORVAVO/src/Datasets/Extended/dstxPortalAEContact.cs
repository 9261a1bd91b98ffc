// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalAEContact : global::System.Data.DataSet {
        private vwPortalAEContactDataTable tablevwPortalAEContact;

        public dstxPortalAEContact() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalAEContactDataTable vwPortalAEContact { get { return this.tablevwPortalAEContact; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalAEContact cln = ((dstxPortalAEContact)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalAEContact = ((vwPortalAEContactDataTable)(base.Tables["vwPortalAEContact"]));
            if ((this.tablevwPortalAEContact != null)) {
                this.tablevwPortalAEContact.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalAEContact";
            this.tablevwPortalAEContact = new vwPortalAEContactDataTable();
            base.Tables.Add(this.tablevwPortalAEContact);
        }

        public partial class vwPortalAEContactDataTable : global::System.Data.TypedTableBase<vwPortalAEContactRow> {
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
            private global::System.Data.DataColumn columnlngPKAEContact;

            public vwPortalAEContactDataTable() {
                this.TableName = "vwPortalAEContact";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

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
            public global::System.Data.DataColumn lngPKAEContactColumn { get { return this.columnlngPKAEContact; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalAEContactRow this[int index] { get { return ((vwPortalAEContactRow)(this.Rows[index])); } }

            public void AddvwPortalAEContactRow(vwPortalAEContactRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalAEContactDataTable cln = ((vwPortalAEContactDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalAEContactDataTable(); }

            internal void InitVars() {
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
                this.columnlngPKAEContact = base.Columns["lngPKAEContact"];
            }

            private void InitClass() {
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
                this.columnlngPKAEContact = new global::System.Data.DataColumn("lngPKAEContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAEContact);
            }

            public vwPortalAEContactRow NewvwPortalAEContactRow() { return ((vwPortalAEContactRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalAEContactRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalAEContactRow); }
        }

        public partial class vwPortalAEContactRow : global::System.Data.DataRow {
            private vwPortalAEContactDataTable tablevwPortalAEContact;

            internal vwPortalAEContactRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalAEContact = ((vwPortalAEContactDataTable)(this.Table)); }

            public int lngFKLUTitle {
                get {
                    try { return ((int)(this[this.tablevwPortalAEContact.lngFKLUTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTitle' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.lngFKLUTitleColumn] = value; }
            }

            public int lngContactType {
                get {
                    try { return ((int)(this[this.tablevwPortalAEContact.lngContactTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngContactType' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.lngContactTypeColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strSurnameColumn] = value; }
            }

            public string strForename {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strForenameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForename' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strForenameColumn] = value; }
            }

            public string strEmail {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmail' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strEmailColumn] = value; }
            }

            public string strTelephoneNumber {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTelephoneNumber' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strTelephoneNumberColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strCompanyNameColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strPostcodeColumn] = value; }
            }

            public string strCountry {
                get {
                    try { return ((string)(this[this.tablevwPortalAEContact.strCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCountry' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.strCountryColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablevwPortalAEContact.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.lngFKCompanyColumn] = value; }
            }

            public int lngWPKAEContact {
                get {
                    try { return ((int)(this[this.tablevwPortalAEContact.lngWPKAEContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKAEContact' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.lngWPKAEContactColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tablevwPortalAEContact.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.lngenmPortalRowStatusColumn] = value; }
            }

            public int lngPKAEContact {
                get {
                    try { return ((int)(this[this.tablevwPortalAEContact.lngPKAEContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAEContact' in table 'vwPortalAEContact' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAEContact.lngPKAEContactColumn] = value; }
            }
        }
    }
}
