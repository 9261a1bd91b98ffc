// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyPriceList : global::System.Data.DataSet {
        private tblCompanyPriceListDataTable tabletblCompanyPriceList;

        public dstCompanyPriceList() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyPriceListDataTable tblCompanyPriceList { get { return this.tabletblCompanyPriceList; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyPriceList cln = ((dstCompanyPriceList)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyPriceList = ((tblCompanyPriceListDataTable)(base.Tables["tblCompanyPriceList"]));
            if ((this.tabletblCompanyPriceList != null)) {
                this.tabletblCompanyPriceList.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyPriceList";
            this.tabletblCompanyPriceList = new tblCompanyPriceListDataTable();
            base.Tables.Add(this.tabletblCompanyPriceList);
        }

        public partial class tblCompanyPriceListDataTable : global::System.Data.TypedTableBase<tblCompanyPriceListRow> {
            private global::System.Data.DataColumn columnlngPKCompanyPriceList;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngenmPriceListFrequency;
            private global::System.Data.DataColumn columnlngFKPriceList;

            public tblCompanyPriceListDataTable() {
                this.TableName = "tblCompanyPriceList";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyPriceListColumn { get { return this.columnlngPKCompanyPriceList; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngenmPriceListFrequencyColumn { get { return this.columnlngenmPriceListFrequency; } }
            public global::System.Data.DataColumn lngFKPriceListColumn { get { return this.columnlngFKPriceList; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyPriceListRow this[int index] { get { return ((tblCompanyPriceListRow)(this.Rows[index])); } }

            public void AddtblCompanyPriceListRow(tblCompanyPriceListRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyPriceListDataTable cln = ((tblCompanyPriceListDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyPriceListDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyPriceList = base.Columns["lngPKCompanyPriceList"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngenmPriceListFrequency = base.Columns["lngenmPriceListFrequency"];
                this.columnlngFKPriceList = base.Columns["lngFKPriceList"];
            }

            private void InitClass() {
                this.columnlngPKCompanyPriceList = new global::System.Data.DataColumn("lngPKCompanyPriceList", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyPriceList);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngenmPriceListFrequency = new global::System.Data.DataColumn("lngenmPriceListFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPriceListFrequency);
                this.columnlngFKPriceList = new global::System.Data.DataColumn("lngFKPriceList", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPriceList);
            }

            public tblCompanyPriceListRow NewtblCompanyPriceListRow() { return ((tblCompanyPriceListRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyPriceListRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyPriceListRow); }
        }

        public partial class tblCompanyPriceListRow : global::System.Data.DataRow {
            private tblCompanyPriceListDataTable tabletblCompanyPriceList;

            internal tblCompanyPriceListRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyPriceList = ((tblCompanyPriceListDataTable)(this.Table)); }

            public int lngPKCompanyPriceList {
                get {
                    try { return ((int)(this[this.tabletblCompanyPriceList.lngPKCompanyPriceListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyPriceList' in table 'tblCompanyPriceList' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyPriceList.lngPKCompanyPriceListColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyPriceList.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyPriceList' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyPriceList.lngFKCompanyColumn] = value; }
            }

            public int lngenmPriceListFrequency {
                get {
                    try { return ((int)(this[this.tabletblCompanyPriceList.lngenmPriceListFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPriceListFrequency' in table 'tblCompanyPriceList' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyPriceList.lngenmPriceListFrequencyColumn] = value; }
            }

            public int lngFKPriceList {
                get {
                    try { return ((int)(this[this.tabletblCompanyPriceList.lngFKPriceListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPriceList' in table 'tblCompanyPriceList' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyPriceList.lngFKPriceListColumn] = value; }
            }
        }
    }
}
