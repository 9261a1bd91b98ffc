// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEOYValidation : global::System.Data.DataSet {
        private tblEOYValidationDataTable tabletblEOYValidation;

        public dstEOYValidation() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEOYValidationDataTable tblEOYValidation { get { return this.tabletblEOYValidation; } }

        public override global::System.Data.DataSet Clone() {
            dstEOYValidation cln = ((dstEOYValidation)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEOYValidation = ((tblEOYValidationDataTable)(base.Tables["tblEOYValidation"]));
            if ((this.tabletblEOYValidation != null)) {
                this.tabletblEOYValidation.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEOYValidation";
            this.tabletblEOYValidation = new tblEOYValidationDataTable();
            base.Tables.Add(this.tabletblEOYValidation);
        }

        public partial class tblEOYValidationDataTable : global::System.Data.TypedTableBase<tblEOYValidationRow> {
            private global::System.Data.DataColumn columnlngPKEOYValidation;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columnstrEmployeeName;
            private global::System.Data.DataColumn columnstrEmployeeStaffNo;
            private global::System.Data.DataColumn columnlngPayPeriod;

            public tblEOYValidationDataTable() {
                this.TableName = "tblEOYValidation";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEOYValidationColumn { get { return this.columnlngPKEOYValidation; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn strEmployeeNameColumn { get { return this.columnstrEmployeeName; } }
            public global::System.Data.DataColumn strEmployeeStaffNoColumn { get { return this.columnstrEmployeeStaffNo; } }
            public global::System.Data.DataColumn lngPayPeriodColumn { get { return this.columnlngPayPeriod; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEOYValidationRow this[int index] { get { return ((tblEOYValidationRow)(this.Rows[index])); } }

            public void AddtblEOYValidationRow(tblEOYValidationRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEOYValidationDataTable cln = ((tblEOYValidationDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEOYValidationDataTable(); }

            internal void InitVars() {
                this.columnlngPKEOYValidation = base.Columns["lngPKEOYValidation"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columnstrEmployeeName = base.Columns["strEmployeeName"];
                this.columnstrEmployeeStaffNo = base.Columns["strEmployeeStaffNo"];
                this.columnlngPayPeriod = base.Columns["lngPayPeriod"];
            }

            private void InitClass() {
                this.columnlngPKEOYValidation = new global::System.Data.DataColumn("lngPKEOYValidation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEOYValidation);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columnstrEmployeeName = new global::System.Data.DataColumn("strEmployeeName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeName);
                this.columnstrEmployeeStaffNo = new global::System.Data.DataColumn("strEmployeeStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeStaffNo);
                this.columnlngPayPeriod = new global::System.Data.DataColumn("lngPayPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayPeriod);
            }

            public tblEOYValidationRow NewtblEOYValidationRow() { return ((tblEOYValidationRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEOYValidationRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEOYValidationRow); }
        }

        public partial class tblEOYValidationRow : global::System.Data.DataRow {
            private tblEOYValidationDataTable tabletblEOYValidation;

            internal tblEOYValidationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEOYValidation = ((tblEOYValidationDataTable)(this.Table)); }

            public int lngPKEOYValidation {
                get {
                    try { return ((int)(this[this.tabletblEOYValidation.lngPKEOYValidationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEOYValidation' in table 'tblEOYValidation' is DBNull.", e); }
                }
                set { this[this.tabletblEOYValidation.lngPKEOYValidationColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblEOYValidation.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblEOYValidation' is DBNull.", e); }
                }
                set { this[this.tabletblEOYValidation.lngFKCompanyColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblEOYValidation.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblEOYValidation' is DBNull.", e); }
                }
                set { this[this.tabletblEOYValidation.strDescriptionColumn] = value; }
            }

            public string strEmployeeName {
                get {
                    try { return ((string)(this[this.tabletblEOYValidation.strEmployeeNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeName' in table 'tblEOYValidation' is DBNull.", e); }
                }
                set { this[this.tabletblEOYValidation.strEmployeeNameColumn] = value; }
            }

            public string strEmployeeStaffNo {
                get {
                    try { return ((string)(this[this.tabletblEOYValidation.strEmployeeStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeStaffNo' in table 'tblEOYValidation' is DBNull.", e); }
                }
                set { this[this.tabletblEOYValidation.strEmployeeStaffNoColumn] = value; }
            }

            public int lngPayPeriod {
                get {
                    try { return ((int)(this[this.tabletblEOYValidation.lngPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayPeriod' in table 'tblEOYValidation' is DBNull.", e); }
                }
                set { this[this.tabletblEOYValidation.lngPayPeriodColumn] = value; }
            }
        }
    }
}
