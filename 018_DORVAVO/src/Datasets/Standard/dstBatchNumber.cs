// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstBatchNumber : global::System.Data.DataSet {
        private tblBatchNumberDataTable tabletblBatchNumber;

        public dstBatchNumber() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblBatchNumberDataTable tblBatchNumber { get { return this.tabletblBatchNumber; } }

        public override global::System.Data.DataSet Clone() {
            dstBatchNumber cln = ((dstBatchNumber)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblBatchNumber = ((tblBatchNumberDataTable)(base.Tables["tblBatchNumber"]));
            if ((this.tabletblBatchNumber != null)) {
                this.tabletblBatchNumber.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstBatchNumber";
            this.tabletblBatchNumber = new tblBatchNumberDataTable();
            base.Tables.Add(this.tabletblBatchNumber);
        }

        public partial class tblBatchNumberDataTable : global::System.Data.TypedTableBase<tblBatchNumberRow> {
            private global::System.Data.DataColumn columnlngPKBatchNumber;
            private global::System.Data.DataColumn columnlngBatchNumber;
            private global::System.Data.DataColumn columnstrDefaultPath;

            public tblBatchNumberDataTable() {
                this.TableName = "tblBatchNumber";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKBatchNumberColumn { get { return this.columnlngPKBatchNumber; } }
            public global::System.Data.DataColumn lngBatchNumberColumn { get { return this.columnlngBatchNumber; } }
            public global::System.Data.DataColumn strDefaultPathColumn { get { return this.columnstrDefaultPath; } }

            public int Count { get { return this.Rows.Count; } }

            public tblBatchNumberRow this[int index] { get { return ((tblBatchNumberRow)(this.Rows[index])); } }

            public void AddtblBatchNumberRow(tblBatchNumberRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblBatchNumberDataTable cln = ((tblBatchNumberDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblBatchNumberDataTable(); }

            internal void InitVars() {
                this.columnlngPKBatchNumber = base.Columns["lngPKBatchNumber"];
                this.columnlngBatchNumber = base.Columns["lngBatchNumber"];
                this.columnstrDefaultPath = base.Columns["strDefaultPath"];
            }

            private void InitClass() {
                this.columnlngPKBatchNumber = new global::System.Data.DataColumn("lngPKBatchNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBatchNumber);
                this.columnlngBatchNumber = new global::System.Data.DataColumn("lngBatchNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBatchNumber);
                this.columnstrDefaultPath = new global::System.Data.DataColumn("strDefaultPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDefaultPath);
            }

            public tblBatchNumberRow NewtblBatchNumberRow() { return ((tblBatchNumberRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblBatchNumberRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblBatchNumberRow); }
        }

        public partial class tblBatchNumberRow : global::System.Data.DataRow {
            private tblBatchNumberDataTable tabletblBatchNumber;

            internal tblBatchNumberRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblBatchNumber = ((tblBatchNumberDataTable)(this.Table)); }

            public int lngPKBatchNumber {
                get {
                    try { return ((int)(this[this.tabletblBatchNumber.lngPKBatchNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBatchNumber' in table 'tblBatchNumber' is DBNull.", e); }
                }
                set { this[this.tabletblBatchNumber.lngPKBatchNumberColumn] = value; }
            }

            public int lngBatchNumber {
                get {
                    try { return ((int)(this[this.tabletblBatchNumber.lngBatchNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBatchNumber' in table 'tblBatchNumber' is DBNull.", e); }
                }
                set { this[this.tabletblBatchNumber.lngBatchNumberColumn] = value; }
            }

            public string strDefaultPath {
                get {
                    try { return ((string)(this[this.tabletblBatchNumber.strDefaultPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDefaultPath' in table 'tblBatchNumber' is DBNull.", e); }
                }
                set { this[this.tabletblBatchNumber.strDefaultPathColumn] = value; }
            }
        }
    }
}
