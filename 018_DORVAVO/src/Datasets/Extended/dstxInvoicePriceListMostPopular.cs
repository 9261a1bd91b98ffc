// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxInvoicePriceListMostPopular : global::System.Data.DataSet {
        private spxSelectInvoicePriceListMostPopularDataTable tablespxSelectInvoicePriceListMostPopular;

        public dstxInvoicePriceListMostPopular() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectInvoicePriceListMostPopularDataTable spxSelectInvoicePriceListMostPopular { get { return this.tablespxSelectInvoicePriceListMostPopular; } }

        public override global::System.Data.DataSet Clone() {
            dstxInvoicePriceListMostPopular cln = ((dstxInvoicePriceListMostPopular)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectInvoicePriceListMostPopular = ((spxSelectInvoicePriceListMostPopularDataTable)(base.Tables["spxSelectInvoicePriceListMostPopular"]));
            if ((this.tablespxSelectInvoicePriceListMostPopular != null)) {
                this.tablespxSelectInvoicePriceListMostPopular.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxInvoicePriceListMostPopular";
            this.tablespxSelectInvoicePriceListMostPopular = new spxSelectInvoicePriceListMostPopularDataTable();
            base.Tables.Add(this.tablespxSelectInvoicePriceListMostPopular);
        }

        public partial class spxSelectInvoicePriceListMostPopularDataTable : global::System.Data.TypedTableBase<spxSelectInvoicePriceListMostPopularRow> {
            private global::System.Data.DataColumn columnlngFKPriceList;

            public spxSelectInvoicePriceListMostPopularDataTable() {
                this.TableName = "spxSelectInvoicePriceListMostPopular";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKPriceListColumn { get { return this.columnlngFKPriceList; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectInvoicePriceListMostPopularRow this[int index] { get { return ((spxSelectInvoicePriceListMostPopularRow)(this.Rows[index])); } }

            public void AddspxSelectInvoicePriceListMostPopularRow(spxSelectInvoicePriceListMostPopularRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectInvoicePriceListMostPopularDataTable cln = ((spxSelectInvoicePriceListMostPopularDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectInvoicePriceListMostPopularDataTable(); }

            internal void InitVars() {
                this.columnlngFKPriceList = base.Columns["lngFKPriceList"];
            }

            private void InitClass() {
                this.columnlngFKPriceList = new global::System.Data.DataColumn("lngFKPriceList", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPriceList);
            }

            public spxSelectInvoicePriceListMostPopularRow NewspxSelectInvoicePriceListMostPopularRow() { return ((spxSelectInvoicePriceListMostPopularRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectInvoicePriceListMostPopularRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectInvoicePriceListMostPopularRow); }
        }

        public partial class spxSelectInvoicePriceListMostPopularRow : global::System.Data.DataRow {
            private spxSelectInvoicePriceListMostPopularDataTable tablespxSelectInvoicePriceListMostPopular;

            internal spxSelectInvoicePriceListMostPopularRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectInvoicePriceListMostPopular = ((spxSelectInvoicePriceListMostPopularDataTable)(this.Table)); }

            public int lngFKPriceList {
                get {
                    try { return ((int)(this[this.tablespxSelectInvoicePriceListMostPopular.lngFKPriceListColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPriceList' in table 'spxSelectInvoicePriceListMostPopular' is DBNull.", e); }
                }
                set { this[this.tablespxSelectInvoicePriceListMostPopular.lngFKPriceListColumn] = value; }
            }
        }
    }
}
