// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxLUPayFrequencyMostPopularPayFrequency : global::System.Data.DataSet {
        private spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable tablespxSelectLUPayFrequencyMostPopularPayFrequency;

        public dstxLUPayFrequencyMostPopularPayFrequency() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable spxSelectLUPayFrequencyMostPopularPayFrequency { get { return this.tablespxSelectLUPayFrequencyMostPopularPayFrequency; } }

        public override global::System.Data.DataSet Clone() {
            dstxLUPayFrequencyMostPopularPayFrequency cln = ((dstxLUPayFrequencyMostPopularPayFrequency)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectLUPayFrequencyMostPopularPayFrequency = ((spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable)(base.Tables["spxSelectLUPayFrequencyMostPopularPayFrequency"]));
            if ((this.tablespxSelectLUPayFrequencyMostPopularPayFrequency != null)) {
                this.tablespxSelectLUPayFrequencyMostPopularPayFrequency.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxLUPayFrequencyMostPopularPayFrequency";
            this.tablespxSelectLUPayFrequencyMostPopularPayFrequency = new spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable();
            base.Tables.Add(this.tablespxSelectLUPayFrequencyMostPopularPayFrequency);
        }

        public partial class spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable : global::System.Data.TypedTableBase<spxSelectLUPayFrequencyMostPopularPayFrequencyRow> {
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;

            public spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable() {
                this.TableName = "spxSelectLUPayFrequencyMostPopularPayFrequency";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectLUPayFrequencyMostPopularPayFrequencyRow this[int index] { get { return ((spxSelectLUPayFrequencyMostPopularPayFrequencyRow)(this.Rows[index])); } }

            public void AddspxSelectLUPayFrequencyMostPopularPayFrequencyRow(spxSelectLUPayFrequencyMostPopularPayFrequencyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable cln = ((spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable(); }

            internal void InitVars() {
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
            }

            private void InitClass() {
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
            }

            public spxSelectLUPayFrequencyMostPopularPayFrequencyRow NewspxSelectLUPayFrequencyMostPopularPayFrequencyRow() { return ((spxSelectLUPayFrequencyMostPopularPayFrequencyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectLUPayFrequencyMostPopularPayFrequencyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectLUPayFrequencyMostPopularPayFrequencyRow); }
        }

        public partial class spxSelectLUPayFrequencyMostPopularPayFrequencyRow : global::System.Data.DataRow {
            private spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable tablespxSelectLUPayFrequencyMostPopularPayFrequency;

            internal spxSelectLUPayFrequencyMostPopularPayFrequencyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectLUPayFrequencyMostPopularPayFrequency = ((spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable)(this.Table)); }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tablespxSelectLUPayFrequencyMostPopularPayFrequency.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'spxSelectLUPayFrequencyMostPopularPayFrequency' is DBNull.", e); }
                }
                set { this[this.tablespxSelectLUPayFrequencyMostPopularPayFrequency.lngFKLUPayFrequencyColumn] = value; }
            }
        }
    }
}
