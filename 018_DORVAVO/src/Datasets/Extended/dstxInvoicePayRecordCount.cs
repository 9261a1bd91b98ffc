// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxInvoicePayRecordCount : global::System.Data.DataSet {
        private spxSelectInvoicePayRecordCountDataTable tablespxSelectInvoicePayRecordCount;

        public dstxInvoicePayRecordCount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectInvoicePayRecordCountDataTable spxSelectInvoicePayRecordCount { get { return this.tablespxSelectInvoicePayRecordCount; } }

        public override global::System.Data.DataSet Clone() {
            dstxInvoicePayRecordCount cln = ((dstxInvoicePayRecordCount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectInvoicePayRecordCount = ((spxSelectInvoicePayRecordCountDataTable)(base.Tables["spxSelectInvoicePayRecordCount"]));
            if ((this.tablespxSelectInvoicePayRecordCount != null)) {
                this.tablespxSelectInvoicePayRecordCount.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxInvoicePayRecordCount";
            this.tablespxSelectInvoicePayRecordCount = new spxSelectInvoicePayRecordCountDataTable();
            base.Tables.Add(this.tablespxSelectInvoicePayRecordCount);
        }

        public partial class spxSelectInvoicePayRecordCountDataTable : global::System.Data.TypedTableBase<spxSelectInvoicePayRecordCountRow> {
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnintCount;
            private global::System.Data.DataColumn columnlngTaxWM;

            public spxSelectInvoicePayRecordCountDataTable() {
                this.TableName = "spxSelectInvoicePayRecordCount";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn intCountColumn { get { return this.columnintCount; } }
            public global::System.Data.DataColumn lngTaxWMColumn { get { return this.columnlngTaxWM; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectInvoicePayRecordCountRow this[int index] { get { return ((spxSelectInvoicePayRecordCountRow)(this.Rows[index])); } }

            public void AddspxSelectInvoicePayRecordCountRow(spxSelectInvoicePayRecordCountRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectInvoicePayRecordCountDataTable cln = ((spxSelectInvoicePayRecordCountDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectInvoicePayRecordCountDataTable(); }

            internal void InitVars() {
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnintCount = base.Columns["intCount"];
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
            }

            private void InitClass() {
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnintCount = new global::System.Data.DataColumn("intCount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnintCount);
                this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxWM);
            }

            public spxSelectInvoicePayRecordCountRow NewspxSelectInvoicePayRecordCountRow() { return ((spxSelectInvoicePayRecordCountRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectInvoicePayRecordCountRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectInvoicePayRecordCountRow); }
        }

        public partial class spxSelectInvoicePayRecordCountRow : global::System.Data.DataRow {
            private spxSelectInvoicePayRecordCountDataTable tablespxSelectInvoicePayRecordCount;

            internal spxSelectInvoicePayRecordCountRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectInvoicePayRecordCount = ((spxSelectInvoicePayRecordCountDataTable)(this.Table)); }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tablespxSelectInvoicePayRecordCount.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'spxSelectInvoicePayRecordCount' is DBNull.", e); }
                }
                set { this[this.tablespxSelectInvoicePayRecordCount.lngFKLUPayFrequencyColumn] = value; }
            }

            public int intCount {
                get {
                    try { return ((int)(this[this.tablespxSelectInvoicePayRecordCount.intCountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'intCount' in table 'spxSelectInvoicePayRecordCount' is DBNull.", e); }
                }
                set { this[this.tablespxSelectInvoicePayRecordCount.intCountColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tablespxSelectInvoicePayRecordCount.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'spxSelectInvoicePayRecordCount' is DBNull.", e); }
                }
                set { this[this.tablespxSelectInvoicePayRecordCount.lngTaxWMColumn] = value; }
            }
        }
    }
}
