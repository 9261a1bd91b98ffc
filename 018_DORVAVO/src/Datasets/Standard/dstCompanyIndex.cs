// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyIndex : global::System.Data.DataSet {
        private tblCompanyIndexDataTable tabletblCompanyIndex;

        public dstCompanyIndex() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyIndexDataTable tblCompanyIndex { get { return this.tabletblCompanyIndex; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyIndex cln = ((dstCompanyIndex)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyIndex = ((tblCompanyIndexDataTable)(base.Tables["tblCompanyIndex"]));
            if ((this.tabletblCompanyIndex != null)) {
                this.tabletblCompanyIndex.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyIndex";
            this.tabletblCompanyIndex = new tblCompanyIndexDataTable();
            base.Tables.Add(this.tabletblCompanyIndex);
        }

        public partial class tblCompanyIndexDataTable : global::System.Data.TypedTableBase<tblCompanyIndexRow> {
            private global::System.Data.DataColumn columnlngPKCompanyIndex;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngCompanyIndex;

            public tblCompanyIndexDataTable() {
                this.TableName = "tblCompanyIndex";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyIndexColumn { get { return this.columnlngPKCompanyIndex; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngCompanyIndexColumn { get { return this.columnlngCompanyIndex; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyIndexRow this[int index] { get { return ((tblCompanyIndexRow)(this.Rows[index])); } }

            public void AddtblCompanyIndexRow(tblCompanyIndexRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyIndexDataTable cln = ((tblCompanyIndexDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyIndexDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyIndex = base.Columns["lngPKCompanyIndex"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngCompanyIndex = base.Columns["lngCompanyIndex"];
            }

            private void InitClass() {
                this.columnlngPKCompanyIndex = new global::System.Data.DataColumn("lngPKCompanyIndex", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyIndex);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngCompanyIndex = new global::System.Data.DataColumn("lngCompanyIndex", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCompanyIndex);
            }

            public tblCompanyIndexRow NewtblCompanyIndexRow() { return ((tblCompanyIndexRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyIndexRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyIndexRow); }
        }

        public partial class tblCompanyIndexRow : global::System.Data.DataRow {
            private tblCompanyIndexDataTable tabletblCompanyIndex;

            internal tblCompanyIndexRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyIndex = ((tblCompanyIndexDataTable)(this.Table)); }

            public int lngPKCompanyIndex {
                get {
                    try { return ((int)(this[this.tabletblCompanyIndex.lngPKCompanyIndexColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyIndex' in table 'tblCompanyIndex' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyIndex.lngPKCompanyIndexColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyIndex.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyIndex' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyIndex.lngFKCompanyColumn] = value; }
            }

            public int lngCompanyIndex {
                get {
                    try { return ((int)(this[this.tabletblCompanyIndex.lngCompanyIndexColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCompanyIndex' in table 'tblCompanyIndex' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyIndex.lngCompanyIndexColumn] = value; }
            }
        }
    }
}
