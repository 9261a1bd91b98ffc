// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxInvoiceNilReturnCount : global::System.Data.DataSet {
        private spxSelectInvoiceNilReturnCountDataTable tablespxSelectInvoiceNilReturnCount;

        public dstxInvoiceNilReturnCount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectInvoiceNilReturnCountDataTable spxSelectInvoiceNilReturnCount { get { return this.tablespxSelectInvoiceNilReturnCount; } }

        public override global::System.Data.DataSet Clone() {
            dstxInvoiceNilReturnCount cln = ((dstxInvoiceNilReturnCount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectInvoiceNilReturnCount = ((spxSelectInvoiceNilReturnCountDataTable)(base.Tables["spxSelectInvoiceNilReturnCount"]));
            if ((this.tablespxSelectInvoiceNilReturnCount != null)) {
                this.tablespxSelectInvoiceNilReturnCount.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxInvoiceNilReturnCount";
            this.tablespxSelectInvoiceNilReturnCount = new spxSelectInvoiceNilReturnCountDataTable();
            base.Tables.Add(this.tablespxSelectInvoiceNilReturnCount);
        }

        public partial class spxSelectInvoiceNilReturnCountDataTable : global::System.Data.TypedTableBase<spxSelectInvoiceNilReturnCountRow> {
            private global::System.Data.DataColumn columnlngStartPeriod;

            public spxSelectInvoiceNilReturnCountDataTable() {
                this.TableName = "spxSelectInvoiceNilReturnCount";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngStartPeriodColumn { get { return this.columnlngStartPeriod; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectInvoiceNilReturnCountRow this[int index] { get { return ((spxSelectInvoiceNilReturnCountRow)(this.Rows[index])); } }

            public void AddspxSelectInvoiceNilReturnCountRow(spxSelectInvoiceNilReturnCountRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectInvoiceNilReturnCountDataTable cln = ((spxSelectInvoiceNilReturnCountDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectInvoiceNilReturnCountDataTable(); }

            internal void InitVars() {
                this.columnlngStartPeriod = base.Columns["lngStartPeriod"];
            }

            private void InitClass() {
                this.columnlngStartPeriod = new global::System.Data.DataColumn("lngStartPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngStartPeriod);
            }

            public spxSelectInvoiceNilReturnCountRow NewspxSelectInvoiceNilReturnCountRow() { return ((spxSelectInvoiceNilReturnCountRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectInvoiceNilReturnCountRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectInvoiceNilReturnCountRow); }
        }

        public partial class spxSelectInvoiceNilReturnCountRow : global::System.Data.DataRow {
            private spxSelectInvoiceNilReturnCountDataTable tablespxSelectInvoiceNilReturnCount;

            internal spxSelectInvoiceNilReturnCountRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectInvoiceNilReturnCount = ((spxSelectInvoiceNilReturnCountDataTable)(this.Table)); }

            public int lngStartPeriod {
                get {
                    try { return ((int)(this[this.tablespxSelectInvoiceNilReturnCount.lngStartPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngStartPeriod' in table 'spxSelectInvoiceNilReturnCount' is DBNull.", e); }
                }
                set { this[this.tablespxSelectInvoiceNilReturnCount.lngStartPeriodColumn] = value; }
            }
        }
    }
}
