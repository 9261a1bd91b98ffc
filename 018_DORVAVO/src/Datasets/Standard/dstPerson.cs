// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPerson : global::System.Data.DataSet {
        private tblPersonDataTable tabletblPerson;

        public dstPerson() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPersonDataTable tblPerson { get { return this.tabletblPerson; } }

        public override global::System.Data.DataSet Clone() {
            dstPerson cln = ((dstPerson)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPerson = ((tblPersonDataTable)(base.Tables["tblPerson"]));
            if ((this.tabletblPerson != null)) {
                this.tabletblPerson.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPerson";
            this.tabletblPerson = new tblPersonDataTable();
            base.Tables.Add(this.tabletblPerson);
        }

        public partial class tblPersonDataTable : global::System.Data.TypedTableBase<tblPersonRow> {
            private global::System.Data.DataColumn columnlngPKPerson;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKLUTitle;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostCode;
            private global::System.Data.DataColumn columnstrCountry;
            private global::System.Data.DataColumn columnstrTelephoneNumber;
            private global::System.Data.DataColumn columnstrMobileNumber;
            private global::System.Data.DataColumn columnstrHomeEmailAddress;
            private global::System.Data.DataColumn columnstrWorkEmailAddress;

            public tblPersonDataTable() {
                this.TableName = "tblPerson";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPersonColumn { get { return this.columnlngPKPerson; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKLUTitleColumn { get { return this.columnlngFKLUTitle; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostCodeColumn { get { return this.columnstrPostCode; } }
            public global::System.Data.DataColumn strCountryColumn { get { return this.columnstrCountry; } }
            public global::System.Data.DataColumn strTelephoneNumberColumn { get { return this.columnstrTelephoneNumber; } }
            public global::System.Data.DataColumn strMobileNumberColumn { get { return this.columnstrMobileNumber; } }
            public global::System.Data.DataColumn strHomeEmailAddressColumn { get { return this.columnstrHomeEmailAddress; } }
            public global::System.Data.DataColumn strWorkEmailAddressColumn { get { return this.columnstrWorkEmailAddress; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPersonRow this[int index] { get { return ((tblPersonRow)(this.Rows[index])); } }

            public void AddtblPersonRow(tblPersonRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPersonDataTable cln = ((tblPersonDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPersonDataTable(); }

            internal void InitVars() {
                this.columnlngPKPerson = base.Columns["lngPKPerson"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKLUTitle = base.Columns["lngFKLUTitle"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostCode = base.Columns["strPostCode"];
                this.columnstrCountry = base.Columns["strCountry"];
                this.columnstrTelephoneNumber = base.Columns["strTelephoneNumber"];
                this.columnstrMobileNumber = base.Columns["strMobileNumber"];
                this.columnstrHomeEmailAddress = base.Columns["strHomeEmailAddress"];
                this.columnstrWorkEmailAddress = base.Columns["strWorkEmailAddress"];
            }

            private void InitClass() {
                this.columnlngPKPerson = new global::System.Data.DataColumn("lngPKPerson", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPerson);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKLUTitle = new global::System.Data.DataColumn("lngFKLUTitle", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUTitle);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress4);
                this.columnstrPostCode = new global::System.Data.DataColumn("strPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostCode);
                this.columnstrCountry = new global::System.Data.DataColumn("strCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCountry);
                this.columnstrTelephoneNumber = new global::System.Data.DataColumn("strTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTelephoneNumber);
                this.columnstrMobileNumber = new global::System.Data.DataColumn("strMobileNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMobileNumber);
                this.columnstrHomeEmailAddress = new global::System.Data.DataColumn("strHomeEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrHomeEmailAddress);
                this.columnstrWorkEmailAddress = new global::System.Data.DataColumn("strWorkEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWorkEmailAddress);
            }

            public tblPersonRow NewtblPersonRow() { return ((tblPersonRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPersonRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPersonRow); }
        }

        public partial class tblPersonRow : global::System.Data.DataRow {
            private tblPersonDataTable tabletblPerson;

            internal tblPersonRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPerson = ((tblPersonDataTable)(this.Table)); }

            public int lngPKPerson {
                get {
                    try { return ((int)(this[this.tabletblPerson.lngPKPersonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPerson' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.lngPKPersonColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblPerson.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.lngFKCompanyColumn] = value; }
            }

            public int lngFKLUTitle {
                get {
                    try { return ((int)(this[this.tabletblPerson.lngFKLUTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTitle' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.lngFKLUTitleColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tabletblPerson.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strForenamesColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblPerson.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strSurnameColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblPerson.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblPerson.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblPerson.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblPerson.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strAddress4Column] = value; }
            }

            public string strPostCode {
                get {
                    try { return ((string)(this[this.tabletblPerson.strPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostCode' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strPostCodeColumn] = value; }
            }

            public string strCountry {
                get {
                    try { return ((string)(this[this.tabletblPerson.strCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCountry' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strCountryColumn] = value; }
            }

            public string strTelephoneNumber {
                get {
                    try { return ((string)(this[this.tabletblPerson.strTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTelephoneNumber' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strTelephoneNumberColumn] = value; }
            }

            public string strMobileNumber {
                get {
                    try { return ((string)(this[this.tabletblPerson.strMobileNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strMobileNumber' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strMobileNumberColumn] = value; }
            }

            public string strHomeEmailAddress {
                get {
                    try { return ((string)(this[this.tabletblPerson.strHomeEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strHomeEmailAddress' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strHomeEmailAddressColumn] = value; }
            }

            public string strWorkEmailAddress {
                get {
                    try { return ((string)(this[this.tabletblPerson.strWorkEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWorkEmailAddress' in table 'tblPerson' is DBNull.", e); }
                }
                set { this[this.tabletblPerson.strWorkEmailAddressColumn] = value; }
            }
        }
    }
}
