// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyContacts : global::System.Data.DataSet {
        private vwCompanyContactsDataTable tablevwCompanyContacts;

        public dstxCompanyContacts() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyContactsDataTable vwCompanyContacts { get { return this.tablevwCompanyContacts; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyContacts cln = ((dstxCompanyContacts)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyContacts = ((vwCompanyContactsDataTable)(base.Tables["vwCompanyContacts"]));
            if ((this.tablevwCompanyContacts != null)) {
                this.tablevwCompanyContacts.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyContacts";
            this.tablevwCompanyContacts = new vwCompanyContactsDataTable();
            base.Tables.Add(this.tablevwCompanyContacts);
        }

        public partial class vwCompanyContactsDataTable : global::System.Data.TypedTableBase<vwCompanyContactsRow> {
            private global::System.Data.DataColumn columnlngPKPerson;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnlngenmContactType;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngPKContactType;
            private global::System.Data.DataColumn columnstrMobileNumber;
            private global::System.Data.DataColumn columnstrTelephoneNumber;
            private global::System.Data.DataColumn columnstrWorkEmailAddress;
            private global::System.Data.DataColumn columnlngFKContactType;

            public vwCompanyContactsDataTable() {
                this.TableName = "vwCompanyContacts";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPersonColumn { get { return this.columnlngPKPerson; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn lngenmContactTypeColumn { get { return this.columnlngenmContactType; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngPKContactTypeColumn { get { return this.columnlngPKContactType; } }
            public global::System.Data.DataColumn strMobileNumberColumn { get { return this.columnstrMobileNumber; } }
            public global::System.Data.DataColumn strTelephoneNumberColumn { get { return this.columnstrTelephoneNumber; } }
            public global::System.Data.DataColumn strWorkEmailAddressColumn { get { return this.columnstrWorkEmailAddress; } }
            public global::System.Data.DataColumn lngFKContactTypeColumn { get { return this.columnlngFKContactType; } }

            public int Count { get { return this.Rows.Count; } }

            public vwCompanyContactsRow this[int index] { get { return ((vwCompanyContactsRow)(this.Rows[index])); } }

            public void AddvwCompanyContactsRow(vwCompanyContactsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyContactsDataTable cln = ((vwCompanyContactsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyContactsDataTable(); }

            internal void InitVars() {
                this.columnlngPKPerson = base.Columns["lngPKPerson"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnlngenmContactType = base.Columns["lngenmContactType"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngPKContactType = base.Columns["lngPKContactType"];
                this.columnstrMobileNumber = base.Columns["strMobileNumber"];
                this.columnstrTelephoneNumber = base.Columns["strTelephoneNumber"];
                this.columnstrWorkEmailAddress = base.Columns["strWorkEmailAddress"];
                this.columnlngFKContactType = base.Columns["lngFKContactType"];
            }

            private void InitClass() {
                this.columnlngPKPerson = new global::System.Data.DataColumn("lngPKPerson", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPerson);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnlngenmContactType = new global::System.Data.DataColumn("lngenmContactType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmContactType);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngPKContactType = new global::System.Data.DataColumn("lngPKContactType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKContactType);
                this.columnstrMobileNumber = new global::System.Data.DataColumn("strMobileNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMobileNumber);
                this.columnstrTelephoneNumber = new global::System.Data.DataColumn("strTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTelephoneNumber);
                this.columnstrWorkEmailAddress = new global::System.Data.DataColumn("strWorkEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWorkEmailAddress);
                this.columnlngFKContactType = new global::System.Data.DataColumn("lngFKContactType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKContactType);
            }

            public vwCompanyContactsRow NewvwCompanyContactsRow() { return ((vwCompanyContactsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyContactsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyContactsRow); }
        }

        public partial class vwCompanyContactsRow : global::System.Data.DataRow {
            private vwCompanyContactsDataTable tablevwCompanyContacts;

            internal vwCompanyContactsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyContacts = ((vwCompanyContactsDataTable)(this.Table)); }

            public int lngPKPerson {
                get {
                    try { return ((int)(this[this.tablevwCompanyContacts.lngPKPersonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPerson' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.lngPKPersonColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tablevwCompanyContacts.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.strForenamesColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablevwCompanyContacts.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.strSurnameColumn] = value; }
            }

            public int lngenmContactType {
                get {
                    try { return ((int)(this[this.tablevwCompanyContacts.lngenmContactTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmContactType' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.lngenmContactTypeColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablevwCompanyContacts.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.lngFKCompanyColumn] = value; }
            }

            public int lngPKContactType {
                get {
                    try { return ((int)(this[this.tablevwCompanyContacts.lngPKContactTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKContactType' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.lngPKContactTypeColumn] = value; }
            }

            public string strMobileNumber {
                get {
                    try { return ((string)(this[this.tablevwCompanyContacts.strMobileNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMobileNumber' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.strMobileNumberColumn] = value; }
            }

            public string strTelephoneNumber {
                get {
                    try { return ((string)(this[this.tablevwCompanyContacts.strTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTelephoneNumber' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.strTelephoneNumberColumn] = value; }
            }

            public string strWorkEmailAddress {
                get {
                    try { return ((string)(this[this.tablevwCompanyContacts.strWorkEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWorkEmailAddress' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.strWorkEmailAddressColumn] = value; }
            }

            public int lngFKContactType {
                get {
                    try { return ((int)(this[this.tablevwCompanyContacts.lngFKContactTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKContactType' in table 'vwCompanyContacts' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyContacts.lngFKContactTypeColumn] = value; }
            }
        }
    }
}
