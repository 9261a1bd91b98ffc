// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUSender : global::System.Data.DataSet {
        private tblLUSenderDataTable tabletblLUSender;

        public dstLUSender() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUSenderDataTable tblLUSender { get { return this.tabletblLUSender; } }

        public override global::System.Data.DataSet Clone() {
            dstLUSender cln = ((dstLUSender)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUSender = ((tblLUSenderDataTable)(base.Tables["tblLUSender"]));
            if ((this.tabletblLUSender != null)) {
                this.tabletblLUSender.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUSender";
            this.tabletblLUSender = new tblLUSenderDataTable();
            base.Tables.Add(this.tabletblLUSender);
        }

        public partial class tblLUSenderDataTable : global::System.Data.TypedTableBase<tblLUSenderRow> {
            private global::System.Data.DataColumn columnlngPKLUSender;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnstrSender;

            public tblLUSenderDataTable() {
                this.TableName = "tblLUSender";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUSenderColumn { get { return this.columnlngPKLUSender; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn strSenderColumn { get { return this.columnstrSender; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUSenderRow this[int index] { get { return ((tblLUSenderRow)(this.Rows[index])); } }

            public void AddtblLUSenderRow(tblLUSenderRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUSenderDataTable cln = ((tblLUSenderDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUSenderDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUSender = base.Columns["lngPKLUSender"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnstrSender = base.Columns["strSender"];
            }

            private void InitClass() {
                this.columnlngPKLUSender = new global::System.Data.DataColumn("lngPKLUSender", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUSender);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnstrSender = new global::System.Data.DataColumn("strSender", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSender);
            }

            public tblLUSenderRow NewtblLUSenderRow() { return ((tblLUSenderRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUSenderRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUSenderRow); }
        }

        public partial class tblLUSenderRow : global::System.Data.DataRow {
            private tblLUSenderDataTable tabletblLUSender;

            internal tblLUSenderRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUSender = ((tblLUSenderDataTable)(this.Table)); }

            public int lngPKLUSender {
                get {
                    try { return ((int)(this[this.tabletblLUSender.lngPKLUSenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUSender' in table 'tblLUSender' is DBNull.", e); }
                }
                set { this[this.tabletblLUSender.lngPKLUSenderColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUSender.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUSender' is DBNull.", e); }
                }
                set { this[this.tabletblLUSender.lngSortOrderColumn] = value; }
            }

            public string strSender {
                get {
                    try { return ((string)(this[this.tabletblLUSender.strSenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSender' in table 'tblLUSender' is DBNull.", e); }
                }
                set { this[this.tabletblLUSender.strSenderColumn] = value; }
            }
        }
    }
}
