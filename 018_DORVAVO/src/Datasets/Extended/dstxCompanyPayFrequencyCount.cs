// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyPayFrequencyCount : global::System.Data.DataSet {
        private spxSelectCompanyPayFrequencyCountDataTable tablespxSelectCompanyPayFrequencyCount;

        public dstxCompanyPayFrequencyCount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectCompanyPayFrequencyCountDataTable spxSelectCompanyPayFrequencyCount { get { return this.tablespxSelectCompanyPayFrequencyCount; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyPayFrequencyCount cln = ((dstxCompanyPayFrequencyCount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectCompanyPayFrequencyCount = ((spxSelectCompanyPayFrequencyCountDataTable)(base.Tables["spxSelectCompanyPayFrequencyCount"]));
            if ((this.tablespxSelectCompanyPayFrequencyCount != null)) {
                this.tablespxSelectCompanyPayFrequencyCount.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyPayFrequencyCount";
            this.tablespxSelectCompanyPayFrequencyCount = new spxSelectCompanyPayFrequencyCountDataTable();
            base.Tables.Add(this.tablespxSelectCompanyPayFrequencyCount);
        }

        public partial class spxSelectCompanyPayFrequencyCountDataTable : global::System.Data.TypedTableBase<spxSelectCompanyPayFrequencyCountRow> {
            private global::System.Data.DataColumn columnstrPayFrequency;

            public spxSelectCompanyPayFrequencyCountDataTable() {
                this.TableName = "spxSelectCompanyPayFrequencyCount";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectCompanyPayFrequencyCountRow this[int index] { get { return ((spxSelectCompanyPayFrequencyCountRow)(this.Rows[index])); } }

            public void AddspxSelectCompanyPayFrequencyCountRow(spxSelectCompanyPayFrequencyCountRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectCompanyPayFrequencyCountDataTable cln = ((spxSelectCompanyPayFrequencyCountDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectCompanyPayFrequencyCountDataTable(); }

            internal void InitVars() {
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
            }

            private void InitClass() {
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
            }

            public spxSelectCompanyPayFrequencyCountRow NewspxSelectCompanyPayFrequencyCountRow() { return ((spxSelectCompanyPayFrequencyCountRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectCompanyPayFrequencyCountRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectCompanyPayFrequencyCountRow); }
        }

        public partial class spxSelectCompanyPayFrequencyCountRow : global::System.Data.DataRow {
            private spxSelectCompanyPayFrequencyCountDataTable tablespxSelectCompanyPayFrequencyCount;

            internal spxSelectCompanyPayFrequencyCountRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectCompanyPayFrequencyCount = ((spxSelectCompanyPayFrequencyCountDataTable)(this.Table)); }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tablespxSelectCompanyPayFrequencyCount.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'spxSelectCompanyPayFrequencyCount' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyPayFrequencyCount.strPayFrequencyColumn] = value; }
            }
        }
    }
}
