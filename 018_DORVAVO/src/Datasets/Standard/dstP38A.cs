// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstP38A : global::System.Data.DataSet {
        private tblP38ADataTable tabletblP38A;

        public dstP38A() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblP38ADataTable tblP38A { get { return this.tabletblP38A; } }

        public override global::System.Data.DataSet Clone() {
            dstP38A cln = ((dstP38A)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblP38A = ((tblP38ADataTable)(base.Tables["tblP38A"]));
            if ((this.tabletblP38A != null)) {
                this.tabletblP38A.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstP38A";
            this.tabletblP38A = new tblP38ADataTable();
            base.Tables.Add(this.tabletblP38A);
        }

        public partial class tblP38ADataTable : global::System.Data.TypedTableBase<tblP38ARow> {
            private global::System.Data.DataColumn columnlngPKP38A;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrCountry;
            private global::System.Data.DataColumn columnstrNINumber;
            private global::System.Data.DataColumn columnstrWorkType;
            private global::System.Data.DataColumn columndtmStartDate;
            private global::System.Data.DataColumn columndtmEndDate;
            private global::System.Data.DataColumn columndblTotalPay;
            private global::System.Data.DataColumn columnstrSection;
            private global::System.Data.DataColumn columnlngFKP38ACorrelationID;

            public tblP38ADataTable() {
                this.TableName = "tblP38A";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKP38AColumn { get { return this.columnlngPKP38A; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strCountryColumn { get { return this.columnstrCountry; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn strWorkTypeColumn { get { return this.columnstrWorkType; } }
            public global::System.Data.DataColumn dtmStartDateColumn { get { return this.columndtmStartDate; } }
            public global::System.Data.DataColumn dtmEndDateColumn { get { return this.columndtmEndDate; } }
            public global::System.Data.DataColumn dblTotalPayColumn { get { return this.columndblTotalPay; } }
            public global::System.Data.DataColumn strSectionColumn { get { return this.columnstrSection; } }
            public global::System.Data.DataColumn lngFKP38ACorrelationIDColumn { get { return this.columnlngFKP38ACorrelationID; } }

            public int Count { get { return this.Rows.Count; } }

            public tblP38ARow this[int index] { get { return ((tblP38ARow)(this.Rows[index])); } }

            public void AddtblP38ARow(tblP38ARow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblP38ADataTable cln = ((tblP38ADataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblP38ADataTable(); }

            internal void InitVars() {
                this.columnlngPKP38A = base.Columns["lngPKP38A"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrCountry = base.Columns["strCountry"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columnstrWorkType = base.Columns["strWorkType"];
                this.columndtmStartDate = base.Columns["dtmStartDate"];
                this.columndtmEndDate = base.Columns["dtmEndDate"];
                this.columndblTotalPay = base.Columns["dblTotalPay"];
                this.columnstrSection = base.Columns["strSection"];
                this.columnlngFKP38ACorrelationID = base.Columns["lngFKP38ACorrelationID"];
            }

            private void InitClass() {
                this.columnlngPKP38A = new global::System.Data.DataColumn("lngPKP38A", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKP38A);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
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
                this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINumber);
                this.columnstrWorkType = new global::System.Data.DataColumn("strWorkType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWorkType);
                this.columndtmStartDate = new global::System.Data.DataColumn("dtmStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartDate);
                this.columndtmEndDate = new global::System.Data.DataColumn("dtmEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEndDate);
                this.columndblTotalPay = new global::System.Data.DataColumn("dblTotalPay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalPay);
                this.columnstrSection = new global::System.Data.DataColumn("strSection", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSection);
                this.columnlngFKP38ACorrelationID = new global::System.Data.DataColumn("lngFKP38ACorrelationID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKP38ACorrelationID);
            }

            public tblP38ARow NewtblP38ARow() { return ((tblP38ARow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblP38ARow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblP38ARow); }
        }

        public partial class tblP38ARow : global::System.Data.DataRow {
            private tblP38ADataTable tabletblP38A;

            internal tblP38ARow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblP38A = ((tblP38ADataTable)(this.Table)); }

            public int lngPKP38A {
                get {
                    try { return ((int)(this[this.tabletblP38A.lngPKP38AColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKP38A' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.lngPKP38AColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblP38A.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.lngFKCompanyColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblP38A.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tabletblP38A.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strForenamesColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblP38A.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblP38A.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblP38A.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblP38A.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tabletblP38A.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strPostcodeColumn] = value; }
            }

            public string strCountry {
                get {
                    try { return ((string)(this[this.tabletblP38A.strCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCountry' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strCountryColumn] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tabletblP38A.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strNINumberColumn] = value; }
            }

            public string strWorkType {
                get {
                    try { return ((string)(this[this.tabletblP38A.strWorkTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWorkType' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strWorkTypeColumn] = value; }
            }

            public global::System.DateTime dtmStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblP38A.dtmStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartDate' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.dtmStartDateColumn] = value; }
            }

            public global::System.DateTime dtmEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblP38A.dtmEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEndDate' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.dtmEndDateColumn] = value; }
            }

            public double dblTotalPay {
                get {
                    try { return ((double)(this[this.tabletblP38A.dblTotalPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalPay' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.dblTotalPayColumn] = value; }
            }

            public string strSection {
                get {
                    try { return ((string)(this[this.tabletblP38A.strSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSection' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.strSectionColumn] = value; }
            }

            public int lngFKP38ACorrelationID {
                get {
                    try { return ((int)(this[this.tabletblP38A.lngFKP38ACorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKP38ACorrelationID' in table 'tblP38A' is DBNull.", e); }
                }
                set { this[this.tabletblP38A.lngFKP38ACorrelationIDColumn] = value; }
            }
        }
    }
}
