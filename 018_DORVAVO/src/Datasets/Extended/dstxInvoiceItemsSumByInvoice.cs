// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxInvoiceItemsSumByInvoice : global::System.Data.DataSet {
        private spxSelectInvoiceItemsSumByInvoiceDataTable tablespxSelectInvoiceItemsSumByInvoice;

        public dstxInvoiceItemsSumByInvoice() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectInvoiceItemsSumByInvoiceDataTable spxSelectInvoiceItemsSumByInvoice { get { return this.tablespxSelectInvoiceItemsSumByInvoice; } }

        public override global::System.Data.DataSet Clone() {
            dstxInvoiceItemsSumByInvoice cln = ((dstxInvoiceItemsSumByInvoice)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectInvoiceItemsSumByInvoice = ((spxSelectInvoiceItemsSumByInvoiceDataTable)(base.Tables["spxSelectInvoiceItemsSumByInvoice"]));
            if ((this.tablespxSelectInvoiceItemsSumByInvoice != null)) {
                this.tablespxSelectInvoiceItemsSumByInvoice.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxInvoiceItemsSumByInvoice";
            this.tablespxSelectInvoiceItemsSumByInvoice = new spxSelectInvoiceItemsSumByInvoiceDataTable();
            base.Tables.Add(this.tablespxSelectInvoiceItemsSumByInvoice);
        }

        public partial class spxSelectInvoiceItemsSumByInvoiceDataTable : global::System.Data.TypedTableBase<spxSelectInvoiceItemsSumByInvoiceRow> {
            private global::System.Data.DataColumn columndblSumSubTotal;
            private global::System.Data.DataColumn columndblSumSubTotalDiscountable;

            public spxSelectInvoiceItemsSumByInvoiceDataTable() {
                this.TableName = "spxSelectInvoiceItemsSumByInvoice";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn dblSumSubTotalColumn { get { return this.columndblSumSubTotal; } }
            public global::System.Data.DataColumn dblSumSubTotalDiscountableColumn { get { return this.columndblSumSubTotalDiscountable; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectInvoiceItemsSumByInvoiceRow this[int index] { get { return ((spxSelectInvoiceItemsSumByInvoiceRow)(this.Rows[index])); } }

            public void AddspxSelectInvoiceItemsSumByInvoiceRow(spxSelectInvoiceItemsSumByInvoiceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectInvoiceItemsSumByInvoiceDataTable cln = ((spxSelectInvoiceItemsSumByInvoiceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectInvoiceItemsSumByInvoiceDataTable(); }

            internal void InitVars() {
                this.columndblSumSubTotal = base.Columns["dblSumSubTotal"];
                this.columndblSumSubTotalDiscountable = base.Columns["dblSumSubTotalDiscountable"];
            }

            private void InitClass() {
                this.columndblSumSubTotal = new global::System.Data.DataColumn("dblSumSubTotal", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumSubTotal);
                this.columndblSumSubTotalDiscountable = new global::System.Data.DataColumn("dblSumSubTotalDiscountable", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumSubTotalDiscountable);
            }

            public spxSelectInvoiceItemsSumByInvoiceRow NewspxSelectInvoiceItemsSumByInvoiceRow() { return ((spxSelectInvoiceItemsSumByInvoiceRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectInvoiceItemsSumByInvoiceRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectInvoiceItemsSumByInvoiceRow); }
        }

        public partial class spxSelectInvoiceItemsSumByInvoiceRow : global::System.Data.DataRow {
            private spxSelectInvoiceItemsSumByInvoiceDataTable tablespxSelectInvoiceItemsSumByInvoice;

            internal spxSelectInvoiceItemsSumByInvoiceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectInvoiceItemsSumByInvoice = ((spxSelectInvoiceItemsSumByInvoiceDataTable)(this.Table)); }

            public double dblSumSubTotal {
                get {
                    try { return ((double)(this[this.tablespxSelectInvoiceItemsSumByInvoice.dblSumSubTotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumSubTotal' in table 'spxSelectInvoiceItemsSumByInvoice' is DBNull.", e); }
                }
                set { this[this.tablespxSelectInvoiceItemsSumByInvoice.dblSumSubTotalColumn] = value; }
            }

            public double dblSumSubTotalDiscountable {
                get {
                    try { return ((double)(this[this.tablespxSelectInvoiceItemsSumByInvoice.dblSumSubTotalDiscountableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumSubTotalDiscountable' in table 'spxSelectInvoiceItemsSumByInvoice' is DBNull.", e); }
                }
                set { this[this.tablespxSelectInvoiceItemsSumByInvoice.dblSumSubTotalDiscountableColumn] = value; }
            }
        }
    }
}
