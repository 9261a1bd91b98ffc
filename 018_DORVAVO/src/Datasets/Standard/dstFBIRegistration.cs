// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstFBIRegistration : global::System.Data.DataSet {
        private tblFBIRegistrationDataTable tabletblFBIRegistration;

        public dstFBIRegistration() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblFBIRegistrationDataTable tblFBIRegistration { get { return this.tabletblFBIRegistration; } }

        public override global::System.Data.DataSet Clone() {
            dstFBIRegistration cln = ((dstFBIRegistration)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblFBIRegistration = ((tblFBIRegistrationDataTable)(base.Tables["tblFBIRegistration"]));
            if ((this.tabletblFBIRegistration != null)) {
                this.tabletblFBIRegistration.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstFBIRegistration";
            this.tabletblFBIRegistration = new tblFBIRegistrationDataTable();
            base.Tables.Add(this.tabletblFBIRegistration);
        }

        public partial class tblFBIRegistrationDataTable : global::System.Data.TypedTableBase<tblFBIRegistrationRow> {
            private global::System.Data.DataColumn columnlngPKFBIRegistration;
            private global::System.Data.DataColumn columnlngFKContact;
            private global::System.Data.DataColumn columnstrSenderId;
            private global::System.Data.DataColumn columnstrAuthenicationValue;
            private global::System.Data.DataColumn columnstrEmailAddress;
            private global::System.Data.DataColumn columnstrAgentID;
            private global::System.Data.DataColumn columnstrCompany;
            private global::System.Data.DataColumn columnstrAgentAddressLine1;
            private global::System.Data.DataColumn columnstrAgentAddressLine2;
            private global::System.Data.DataColumn columnstrAgentAddressLine3;
            private global::System.Data.DataColumn columnstrAgentAddressLine4;
            private global::System.Data.DataColumn columnstrAgentPostCode;
            private global::System.Data.DataColumn columnstrAgentCountry;
            private global::System.Data.DataColumn columnstrDefaultCurrency;
            private global::System.Data.DataColumn columnlngFKLUSender;

            public tblFBIRegistrationDataTable() {
                this.TableName = "tblFBIRegistration";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKFBIRegistrationColumn { get { return this.columnlngPKFBIRegistration; } }
            public global::System.Data.DataColumn lngFKContactColumn { get { return this.columnlngFKContact; } }
            public global::System.Data.DataColumn strSenderIdColumn { get { return this.columnstrSenderId; } }
            public global::System.Data.DataColumn strAuthenicationValueColumn { get { return this.columnstrAuthenicationValue; } }
            public global::System.Data.DataColumn strEmailAddressColumn { get { return this.columnstrEmailAddress; } }
            public global::System.Data.DataColumn strAgentIDColumn { get { return this.columnstrAgentID; } }
            public global::System.Data.DataColumn strCompanyColumn { get { return this.columnstrCompany; } }
            public global::System.Data.DataColumn strAgentAddressLine1Column { get { return this.columnstrAgentAddressLine1; } }
            public global::System.Data.DataColumn strAgentAddressLine2Column { get { return this.columnstrAgentAddressLine2; } }
            public global::System.Data.DataColumn strAgentAddressLine3Column { get { return this.columnstrAgentAddressLine3; } }
            public global::System.Data.DataColumn strAgentAddressLine4Column { get { return this.columnstrAgentAddressLine4; } }
            public global::System.Data.DataColumn strAgentPostCodeColumn { get { return this.columnstrAgentPostCode; } }
            public global::System.Data.DataColumn strAgentCountryColumn { get { return this.columnstrAgentCountry; } }
            public global::System.Data.DataColumn strDefaultCurrencyColumn { get { return this.columnstrDefaultCurrency; } }
            public global::System.Data.DataColumn lngFKLUSenderColumn { get { return this.columnlngFKLUSender; } }

            public int Count { get { return this.Rows.Count; } }

            public tblFBIRegistrationRow this[int index] { get { return ((tblFBIRegistrationRow)(this.Rows[index])); } }

            public void AddtblFBIRegistrationRow(tblFBIRegistrationRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblFBIRegistrationDataTable cln = ((tblFBIRegistrationDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblFBIRegistrationDataTable(); }

            internal void InitVars() {
                this.columnlngPKFBIRegistration = base.Columns["lngPKFBIRegistration"];
                this.columnlngFKContact = base.Columns["lngFKContact"];
                this.columnstrSenderId = base.Columns["strSenderId"];
                this.columnstrAuthenicationValue = base.Columns["strAuthenicationValue"];
                this.columnstrEmailAddress = base.Columns["strEmailAddress"];
                this.columnstrAgentID = base.Columns["strAgentID"];
                this.columnstrCompany = base.Columns["strCompany"];
                this.columnstrAgentAddressLine1 = base.Columns["strAgentAddressLine1"];
                this.columnstrAgentAddressLine2 = base.Columns["strAgentAddressLine2"];
                this.columnstrAgentAddressLine3 = base.Columns["strAgentAddressLine3"];
                this.columnstrAgentAddressLine4 = base.Columns["strAgentAddressLine4"];
                this.columnstrAgentPostCode = base.Columns["strAgentPostCode"];
                this.columnstrAgentCountry = base.Columns["strAgentCountry"];
                this.columnstrDefaultCurrency = base.Columns["strDefaultCurrency"];
                this.columnlngFKLUSender = base.Columns["lngFKLUSender"];
            }

            private void InitClass() {
                this.columnlngPKFBIRegistration = new global::System.Data.DataColumn("lngPKFBIRegistration", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKFBIRegistration);
                this.columnlngFKContact = new global::System.Data.DataColumn("lngFKContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKContact);
                this.columnstrSenderId = new global::System.Data.DataColumn("strSenderId", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSenderId);
                this.columnstrAuthenicationValue = new global::System.Data.DataColumn("strAuthenicationValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAuthenicationValue);
                this.columnstrEmailAddress = new global::System.Data.DataColumn("strEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailAddress);
                this.columnstrAgentID = new global::System.Data.DataColumn("strAgentID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAgentID);
                this.columnstrCompany = new global::System.Data.DataColumn("strCompany", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompany);
                this.columnstrAgentAddressLine1 = new global::System.Data.DataColumn("strAgentAddressLine1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAgentAddressLine1);
                this.columnstrAgentAddressLine2 = new global::System.Data.DataColumn("strAgentAddressLine2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAgentAddressLine2);
                this.columnstrAgentAddressLine3 = new global::System.Data.DataColumn("strAgentAddressLine3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAgentAddressLine3);
                this.columnstrAgentAddressLine4 = new global::System.Data.DataColumn("strAgentAddressLine4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAgentAddressLine4);
                this.columnstrAgentPostCode = new global::System.Data.DataColumn("strAgentPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAgentPostCode);
                this.columnstrAgentCountry = new global::System.Data.DataColumn("strAgentCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAgentCountry);
                this.columnstrDefaultCurrency = new global::System.Data.DataColumn("strDefaultCurrency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDefaultCurrency);
                this.columnlngFKLUSender = new global::System.Data.DataColumn("lngFKLUSender", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUSender);
            }

            public tblFBIRegistrationRow NewtblFBIRegistrationRow() { return ((tblFBIRegistrationRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblFBIRegistrationRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblFBIRegistrationRow); }
        }

        public partial class tblFBIRegistrationRow : global::System.Data.DataRow {
            private tblFBIRegistrationDataTable tabletblFBIRegistration;

            internal tblFBIRegistrationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblFBIRegistration = ((tblFBIRegistrationDataTable)(this.Table)); }

            public int lngPKFBIRegistration {
                get {
                    try { return ((int)(this[this.tabletblFBIRegistration.lngPKFBIRegistrationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKFBIRegistration' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.lngPKFBIRegistrationColumn] = value; }
            }

            public int lngFKContact {
                get {
                    try { return ((int)(this[this.tabletblFBIRegistration.lngFKContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKContact' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.lngFKContactColumn] = value; }
            }

            public string strSenderId {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strSenderIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSenderId' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strSenderIdColumn] = value; }
            }

            public string strAuthenicationValue {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strAuthenicationValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAuthenicationValue' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strAuthenicationValueColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strEmailAddressColumn] = value; }
            }

            public string strAgentID {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strAgentIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAgentID' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strAgentIDColumn] = value; }
            }

            public string strCompany {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompany' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strCompanyColumn] = value; }
            }

            public string strAgentAddressLine1 {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strAgentAddressLine1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAgentAddressLine1' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strAgentAddressLine1Column] = value; }
            }

            public string strAgentAddressLine2 {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strAgentAddressLine2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAgentAddressLine2' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strAgentAddressLine2Column] = value; }
            }

            public string strAgentAddressLine3 {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strAgentAddressLine3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAgentAddressLine3' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strAgentAddressLine3Column] = value; }
            }

            public string strAgentAddressLine4 {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strAgentAddressLine4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAgentAddressLine4' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strAgentAddressLine4Column] = value; }
            }

            public string strAgentPostCode {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strAgentPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAgentPostCode' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strAgentPostCodeColumn] = value; }
            }

            public string strAgentCountry {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strAgentCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAgentCountry' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strAgentCountryColumn] = value; }
            }

            public string strDefaultCurrency {
                get {
                    try { return ((string)(this[this.tabletblFBIRegistration.strDefaultCurrencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDefaultCurrency' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.strDefaultCurrencyColumn] = value; }
            }

            public int lngFKLUSender {
                get {
                    try { return ((int)(this[this.tabletblFBIRegistration.lngFKLUSenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUSender' in table 'tblFBIRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblFBIRegistration.lngFKLUSenderColumn] = value; }
            }
        }
    }
}
