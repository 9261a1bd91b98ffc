// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstBureau : global::System.Data.DataSet {
        private tblBureauDataTable tabletblBureau;

        public dstBureau() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblBureauDataTable tblBureau { get { return this.tabletblBureau; } }

        public override global::System.Data.DataSet Clone() {
            dstBureau cln = ((dstBureau)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblBureau = ((tblBureauDataTable)(base.Tables["tblBureau"]));
            if ((this.tabletblBureau != null)) {
                this.tabletblBureau.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstBureau";
            this.tabletblBureau = new tblBureauDataTable();
            base.Tables.Add(this.tabletblBureau);
        }

        public partial class tblBureauDataTable : global::System.Data.TypedTableBase<tblBureauRow> {
            private global::System.Data.DataColumn columnlngPKBureau;
            private global::System.Data.DataColumn columnstrBureauName;

            public tblBureauDataTable() {
                this.TableName = "tblBureau";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKBureauColumn { get { return this.columnlngPKBureau; } }
            public global::System.Data.DataColumn strBureauNameColumn { get { return this.columnstrBureauName; } }

            public int Count { get { return this.Rows.Count; } }

            public tblBureauRow this[int index] { get { return ((tblBureauRow)(this.Rows[index])); } }

            public void AddtblBureauRow(tblBureauRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblBureauDataTable cln = ((tblBureauDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblBureauDataTable(); }

            internal void InitVars() {
                this.columnlngPKBureau = base.Columns["lngPKBureau"];
                this.columnstrBureauName = base.Columns["strBureauName"];
            }

            private void InitClass() {
                this.columnlngPKBureau = new global::System.Data.DataColumn("lngPKBureau", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBureau);
                this.columnstrBureauName = new global::System.Data.DataColumn("strBureauName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBureauName);
            }

            public tblBureauRow NewtblBureauRow() { return ((tblBureauRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblBureauRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblBureauRow); }
        }

        public partial class tblBureauRow : global::System.Data.DataRow {
            private tblBureauDataTable tabletblBureau;

            internal tblBureauRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblBureau = ((tblBureauDataTable)(this.Table)); }

            public int lngPKBureau {
                get {
                    try { return ((int)(this[this.tabletblBureau.lngPKBureauColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBureau' in table 'tblBureau' is DBNull.", e); }
                }
                set { this[this.tabletblBureau.lngPKBureauColumn] = value; }
            }

            public string strBureauName {
                get {
                    try { return ((string)(this[this.tabletblBureau.strBureauNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBureauName' in table 'tblBureau' is DBNull.", e); }
                }
                set { this[this.tabletblBureau.strBureauNameColumn] = value; }
            }
        }
    }
}
