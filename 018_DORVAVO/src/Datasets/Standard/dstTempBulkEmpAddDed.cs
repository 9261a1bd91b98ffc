// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempBulkEmpAddDed : global::System.Data.DataSet {
        private tblTempBulkEmpAddDedDataTable tabletblTempBulkEmpAddDed;

        public dstTempBulkEmpAddDed() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempBulkEmpAddDedDataTable tblTempBulkEmpAddDed { get { return this.tabletblTempBulkEmpAddDed; } }

        public override global::System.Data.DataSet Clone() {
            dstTempBulkEmpAddDed cln = ((dstTempBulkEmpAddDed)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempBulkEmpAddDed = ((tblTempBulkEmpAddDedDataTable)(base.Tables["tblTempBulkEmpAddDed"]));
            if ((this.tabletblTempBulkEmpAddDed != null)) {
                this.tabletblTempBulkEmpAddDed.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempBulkEmpAddDed";
            this.tabletblTempBulkEmpAddDed = new tblTempBulkEmpAddDedDataTable();
            base.Tables.Add(this.tabletblTempBulkEmpAddDed);
        }

        public partial class tblTempBulkEmpAddDedDataTable : global::System.Data.TypedTableBase<tblTempBulkEmpAddDedRow> {
            private global::System.Data.DataColumn columnlngPKTempBulkEmpAddDed;
            private global::System.Data.DataColumn columnstrEmployeeNumber;
            private global::System.Data.DataColumn columnstrEmployeeName;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columndblAmount;

            public tblTempBulkEmpAddDedDataTable() {
                this.TableName = "tblTempBulkEmpAddDed";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempBulkEmpAddDedColumn { get { return this.columnlngPKTempBulkEmpAddDed; } }
            public global::System.Data.DataColumn strEmployeeNumberColumn { get { return this.columnstrEmployeeNumber; } }
            public global::System.Data.DataColumn strEmployeeNameColumn { get { return this.columnstrEmployeeName; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempBulkEmpAddDedRow this[int index] { get { return ((tblTempBulkEmpAddDedRow)(this.Rows[index])); } }

            public void AddtblTempBulkEmpAddDedRow(tblTempBulkEmpAddDedRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempBulkEmpAddDedDataTable cln = ((tblTempBulkEmpAddDedDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempBulkEmpAddDedDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempBulkEmpAddDed = base.Columns["lngPKTempBulkEmpAddDed"];
                this.columnstrEmployeeNumber = base.Columns["strEmployeeNumber"];
                this.columnstrEmployeeName = base.Columns["strEmployeeName"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columndblAmount = base.Columns["dblAmount"];
            }

            private void InitClass() {
                this.columnlngPKTempBulkEmpAddDed = new global::System.Data.DataColumn("lngPKTempBulkEmpAddDed", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempBulkEmpAddDed);
                this.columnstrEmployeeNumber = new global::System.Data.DataColumn("strEmployeeNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeNumber);
                this.columnstrEmployeeName = new global::System.Data.DataColumn("strEmployeeName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeName);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
            }

            public tblTempBulkEmpAddDedRow NewtblTempBulkEmpAddDedRow() { return ((tblTempBulkEmpAddDedRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempBulkEmpAddDedRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempBulkEmpAddDedRow); }
        }

        public partial class tblTempBulkEmpAddDedRow : global::System.Data.DataRow {
            private tblTempBulkEmpAddDedDataTable tabletblTempBulkEmpAddDed;

            internal tblTempBulkEmpAddDedRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempBulkEmpAddDed = ((tblTempBulkEmpAddDedDataTable)(this.Table)); }

            public int lngPKTempBulkEmpAddDed {
                get {
                    try { return ((int)(this[this.tabletblTempBulkEmpAddDed.lngPKTempBulkEmpAddDedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempBulkEmpAddDed' in table 'tblTempBulkEmpAddDed' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkEmpAddDed.lngPKTempBulkEmpAddDedColumn] = value; }
            }

            public string strEmployeeNumber {
                get {
                    try { return ((string)(this[this.tabletblTempBulkEmpAddDed.strEmployeeNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeNumber' in table 'tblTempBulkEmpAddDed' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkEmpAddDed.strEmployeeNumberColumn] = value; }
            }

            public string strEmployeeName {
                get {
                    try { return ((string)(this[this.tabletblTempBulkEmpAddDed.strEmployeeNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeName' in table 'tblTempBulkEmpAddDed' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkEmpAddDed.strEmployeeNameColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblTempBulkEmpAddDed.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblTempBulkEmpAddDed' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkEmpAddDed.strDescriptionColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblTempBulkEmpAddDed.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblTempBulkEmpAddDed' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkEmpAddDed.dblAmountColumn] = value; }
            }
        }
    }
}
