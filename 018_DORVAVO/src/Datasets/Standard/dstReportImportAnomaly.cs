// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReportImportAnomaly : global::System.Data.DataSet {
        private tblReportImportAnomalyDataTable tabletblReportImportAnomaly;

        public dstReportImportAnomaly() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportImportAnomalyDataTable tblReportImportAnomaly { get { return this.tabletblReportImportAnomaly; } }

        public override global::System.Data.DataSet Clone() {
            dstReportImportAnomaly cln = ((dstReportImportAnomaly)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReportImportAnomaly = ((tblReportImportAnomalyDataTable)(base.Tables["tblReportImportAnomaly"]));
            if ((this.tabletblReportImportAnomaly != null)) {
                this.tabletblReportImportAnomaly.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReportImportAnomaly";
            this.tabletblReportImportAnomaly = new tblReportImportAnomalyDataTable();
            base.Tables.Add(this.tabletblReportImportAnomaly);
        }

        public partial class tblReportImportAnomalyDataTable : global::System.Data.TypedTableBase<tblReportImportAnomalyRow> {
            private global::System.Data.DataColumn columnlngPKReportImportAnomaly;
            private global::System.Data.DataColumn columnlngBatchCode;
            private global::System.Data.DataColumn columnlngSequenceNumber;
            private global::System.Data.DataColumn columnstrEmployee;
            private global::System.Data.DataColumn columnstrStaffNumber;
            private global::System.Data.DataColumn columnstrAnomaly;
            private global::System.Data.DataColumn columnlngFKUser;

            public tblReportImportAnomalyDataTable() {
                this.TableName = "tblReportImportAnomaly";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportImportAnomalyColumn { get { return this.columnlngPKReportImportAnomaly; } }
            public global::System.Data.DataColumn lngBatchCodeColumn { get { return this.columnlngBatchCode; } }
            public global::System.Data.DataColumn lngSequenceNumberColumn { get { return this.columnlngSequenceNumber; } }
            public global::System.Data.DataColumn strEmployeeColumn { get { return this.columnstrEmployee; } }
            public global::System.Data.DataColumn strStaffNumberColumn { get { return this.columnstrStaffNumber; } }
            public global::System.Data.DataColumn strAnomalyColumn { get { return this.columnstrAnomaly; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportImportAnomalyRow this[int index] { get { return ((tblReportImportAnomalyRow)(this.Rows[index])); } }

            public void AddtblReportImportAnomalyRow(tblReportImportAnomalyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportImportAnomalyDataTable cln = ((tblReportImportAnomalyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportImportAnomalyDataTable(); }

            internal void InitVars() {
                this.columnlngPKReportImportAnomaly = base.Columns["lngPKReportImportAnomaly"];
                this.columnlngBatchCode = base.Columns["lngBatchCode"];
                this.columnlngSequenceNumber = base.Columns["lngSequenceNumber"];
                this.columnstrEmployee = base.Columns["strEmployee"];
                this.columnstrStaffNumber = base.Columns["strStaffNumber"];
                this.columnstrAnomaly = base.Columns["strAnomaly"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
            }

            private void InitClass() {
                this.columnlngPKReportImportAnomaly = new global::System.Data.DataColumn("lngPKReportImportAnomaly", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReportImportAnomaly);
                this.columnlngBatchCode = new global::System.Data.DataColumn("lngBatchCode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBatchCode);
                this.columnlngSequenceNumber = new global::System.Data.DataColumn("lngSequenceNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSequenceNumber);
                this.columnstrEmployee = new global::System.Data.DataColumn("strEmployee", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployee);
                this.columnstrStaffNumber = new global::System.Data.DataColumn("strStaffNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNumber);
                this.columnstrAnomaly = new global::System.Data.DataColumn("strAnomaly", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAnomaly);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
            }

            public tblReportImportAnomalyRow NewtblReportImportAnomalyRow() { return ((tblReportImportAnomalyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportImportAnomalyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportImportAnomalyRow); }
        }

        public partial class tblReportImportAnomalyRow : global::System.Data.DataRow {
            private tblReportImportAnomalyDataTable tabletblReportImportAnomaly;

            internal tblReportImportAnomalyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReportImportAnomaly = ((tblReportImportAnomalyDataTable)(this.Table)); }

            public int lngPKReportImportAnomaly {
                get {
                    try { return ((int)(this[this.tabletblReportImportAnomaly.lngPKReportImportAnomalyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportImportAnomaly' in table 'tblReportImportAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportImportAnomaly.lngPKReportImportAnomalyColumn] = value; }
            }

            public int lngBatchCode {
                get {
                    try { return ((int)(this[this.tabletblReportImportAnomaly.lngBatchCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBatchCode' in table 'tblReportImportAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportImportAnomaly.lngBatchCodeColumn] = value; }
            }

            public int lngSequenceNumber {
                get {
                    try { return ((int)(this[this.tabletblReportImportAnomaly.lngSequenceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSequenceNumber' in table 'tblReportImportAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportImportAnomaly.lngSequenceNumberColumn] = value; }
            }

            public string strEmployee {
                get {
                    try { return ((string)(this[this.tabletblReportImportAnomaly.strEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployee' in table 'tblReportImportAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportImportAnomaly.strEmployeeColumn] = value; }
            }

            public string strStaffNumber {
                get {
                    try { return ((string)(this[this.tabletblReportImportAnomaly.strStaffNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNumber' in table 'tblReportImportAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportImportAnomaly.strStaffNumberColumn] = value; }
            }

            public string strAnomaly {
                get {
                    try { return ((string)(this[this.tabletblReportImportAnomaly.strAnomalyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAnomaly' in table 'tblReportImportAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportImportAnomaly.strAnomalyColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblReportImportAnomaly.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblReportImportAnomaly' is DBNull.", e); }
                }
                set { this[this.tabletblReportImportAnomaly.lngFKUserColumn] = value; }
            }
        }
    }
}
