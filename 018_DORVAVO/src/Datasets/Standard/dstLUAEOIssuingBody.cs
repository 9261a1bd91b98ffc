// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUAEOIssuingBody : global::System.Data.DataSet {
        private tblLUAEOIssuingBodyDataTable tabletblLUAEOIssuingBody;

        public dstLUAEOIssuingBody() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUAEOIssuingBodyDataTable tblLUAEOIssuingBody { get { return this.tabletblLUAEOIssuingBody; } }

        public override global::System.Data.DataSet Clone() {
            dstLUAEOIssuingBody cln = ((dstLUAEOIssuingBody)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUAEOIssuingBody = ((tblLUAEOIssuingBodyDataTable)(base.Tables["tblLUAEOIssuingBody"]));
            if ((this.tabletblLUAEOIssuingBody != null)) {
                this.tabletblLUAEOIssuingBody.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUAEOIssuingBody";
            this.tabletblLUAEOIssuingBody = new tblLUAEOIssuingBodyDataTable();
            base.Tables.Add(this.tabletblLUAEOIssuingBody);
        }

        public partial class tblLUAEOIssuingBodyDataTable : global::System.Data.TypedTableBase<tblLUAEOIssuingBodyRow> {
            private global::System.Data.DataColumn columnlngPKLUAEOIssuingBody;
            private global::System.Data.DataColumn columnstrAEOIssuingBody;

            public tblLUAEOIssuingBodyDataTable() {
                this.TableName = "tblLUAEOIssuingBody";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUAEOIssuingBodyColumn { get { return this.columnlngPKLUAEOIssuingBody; } }
            public global::System.Data.DataColumn strAEOIssuingBodyColumn { get { return this.columnstrAEOIssuingBody; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUAEOIssuingBodyRow this[int index] { get { return ((tblLUAEOIssuingBodyRow)(this.Rows[index])); } }

            public void AddtblLUAEOIssuingBodyRow(tblLUAEOIssuingBodyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUAEOIssuingBodyDataTable cln = ((tblLUAEOIssuingBodyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUAEOIssuingBodyDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUAEOIssuingBody = base.Columns["lngPKLUAEOIssuingBody"];
                this.columnstrAEOIssuingBody = base.Columns["strAEOIssuingBody"];
            }

            private void InitClass() {
                this.columnlngPKLUAEOIssuingBody = new global::System.Data.DataColumn("lngPKLUAEOIssuingBody", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUAEOIssuingBody);
                this.columnstrAEOIssuingBody = new global::System.Data.DataColumn("strAEOIssuingBody", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAEOIssuingBody);
            }

            public tblLUAEOIssuingBodyRow NewtblLUAEOIssuingBodyRow() { return ((tblLUAEOIssuingBodyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUAEOIssuingBodyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUAEOIssuingBodyRow); }
        }

        public partial class tblLUAEOIssuingBodyRow : global::System.Data.DataRow {
            private tblLUAEOIssuingBodyDataTable tabletblLUAEOIssuingBody;

            internal tblLUAEOIssuingBodyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUAEOIssuingBody = ((tblLUAEOIssuingBodyDataTable)(this.Table)); }

            public int lngPKLUAEOIssuingBody {
                get {
                    try { return ((int)(this[this.tabletblLUAEOIssuingBody.lngPKLUAEOIssuingBodyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUAEOIssuingBody' in table 'tblLUAEOIssuingBody' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEOIssuingBody.lngPKLUAEOIssuingBodyColumn] = value; }
            }

            public string strAEOIssuingBody {
                get {
                    try { return ((string)(this[this.tabletblLUAEOIssuingBody.strAEOIssuingBodyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAEOIssuingBody' in table 'tblLUAEOIssuingBody' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEOIssuingBody.strAEOIssuingBodyColumn] = value; }
            }
        }
    }
}
