// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSelectSubContractorTotalsUsingtblSelectionKey : global::System.Data.DataSet {
        private spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable tablespxSelectSubContractorTotalsUsingtblSelectionKey;

        public dstxSelectSubContractorTotalsUsingtblSelectionKey() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable spxSelectSubContractorTotalsUsingtblSelectionKey { get { return this.tablespxSelectSubContractorTotalsUsingtblSelectionKey; } }

        public override global::System.Data.DataSet Clone() {
            dstxSelectSubContractorTotalsUsingtblSelectionKey cln = ((dstxSelectSubContractorTotalsUsingtblSelectionKey)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectSubContractorTotalsUsingtblSelectionKey = ((spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable)(base.Tables["spxSelectSubContractorTotalsUsingtblSelectionKey"]));
            if ((this.tablespxSelectSubContractorTotalsUsingtblSelectionKey != null)) {
                this.tablespxSelectSubContractorTotalsUsingtblSelectionKey.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSelectSubContractorTotalsUsingtblSelectionKey";
            this.tablespxSelectSubContractorTotalsUsingtblSelectionKey = new spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable();
            base.Tables.Add(this.tablespxSelectSubContractorTotalsUsingtblSelectionKey);
        }

        public partial class spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable : global::System.Data.TypedTableBase<spxSelectSubContractorTotalsUsingtblSelectionKeyRow> {
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columndblSumofdblTax;
            private global::System.Data.DataColumn columnlngMonthlyPeriod;

            public spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable() {
                this.TableName = "spxSelectSubContractorTotalsUsingtblSelectionKey";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn dblSumofdblTaxColumn { get { return this.columndblSumofdblTax; } }
            public global::System.Data.DataColumn lngMonthlyPeriodColumn { get { return this.columnlngMonthlyPeriod; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectSubContractorTotalsUsingtblSelectionKeyRow this[int index] { get { return ((spxSelectSubContractorTotalsUsingtblSelectionKeyRow)(this.Rows[index])); } }

            public void AddspxSelectSubContractorTotalsUsingtblSelectionKeyRow(spxSelectSubContractorTotalsUsingtblSelectionKeyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable cln = ((spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable(); }

            internal void InitVars() {
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columndblSumofdblTax = base.Columns["dblSumofdblTax"];
                this.columnlngMonthlyPeriod = base.Columns["lngMonthlyPeriod"];
            }

            private void InitClass() {
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columndblSumofdblTax = new global::System.Data.DataColumn("dblSumofdblTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumofdblTax);
                this.columnlngMonthlyPeriod = new global::System.Data.DataColumn("lngMonthlyPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPeriod);
            }

            public spxSelectSubContractorTotalsUsingtblSelectionKeyRow NewspxSelectSubContractorTotalsUsingtblSelectionKeyRow() { return ((spxSelectSubContractorTotalsUsingtblSelectionKeyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectSubContractorTotalsUsingtblSelectionKeyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectSubContractorTotalsUsingtblSelectionKeyRow); }
        }

        public partial class spxSelectSubContractorTotalsUsingtblSelectionKeyRow : global::System.Data.DataRow {
            private spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable tablespxSelectSubContractorTotalsUsingtblSelectionKey;

            internal spxSelectSubContractorTotalsUsingtblSelectionKeyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectSubContractorTotalsUsingtblSelectionKey = ((spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable)(this.Table)); }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablespxSelectSubContractorTotalsUsingtblSelectionKey.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'spxSelectSubContractorTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectSubContractorTotalsUsingtblSelectionKey.lngFKCompanyColumn] = value; }
            }

            public double dblSumofdblTax {
                get {
                    try { return ((double)(this[this.tablespxSelectSubContractorTotalsUsingtblSelectionKey.dblSumofdblTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumofdblTax' in table 'spxSelectSubContractorTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectSubContractorTotalsUsingtblSelectionKey.dblSumofdblTaxColumn] = value; }
            }

            public int lngMonthlyPeriod {
                get {
                    try { return ((int)(this[this.tablespxSelectSubContractorTotalsUsingtblSelectionKey.lngMonthlyPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPeriod' in table 'spxSelectSubContractorTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectSubContractorTotalsUsingtblSelectionKey.lngMonthlyPeriodColumn] = value; }
            }
        }
    }
}
