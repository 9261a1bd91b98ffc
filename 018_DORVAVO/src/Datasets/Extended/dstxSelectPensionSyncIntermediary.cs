// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSelectPensionSyncIntermediary : global::System.Data.DataSet {
        private spxSelectPensionSyncIntermediaryDataTable tablespxSelectPensionSyncIntermediary;

        public dstxSelectPensionSyncIntermediary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectPensionSyncIntermediaryDataTable spxSelectPensionSyncIntermediary { get { return this.tablespxSelectPensionSyncIntermediary; } }

        public override global::System.Data.DataSet Clone() {
            dstxSelectPensionSyncIntermediary cln = ((dstxSelectPensionSyncIntermediary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectPensionSyncIntermediary = ((spxSelectPensionSyncIntermediaryDataTable)(base.Tables["spxSelectPensionSyncIntermediary"]));
            if ((this.tablespxSelectPensionSyncIntermediary != null)) {
                this.tablespxSelectPensionSyncIntermediary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSelectPensionSyncIntermediary";
            this.tablespxSelectPensionSyncIntermediary = new spxSelectPensionSyncIntermediaryDataTable();
            base.Tables.Add(this.tablespxSelectPensionSyncIntermediary);
        }

        public partial class spxSelectPensionSyncIntermediaryDataTable : global::System.Data.TypedTableBase<spxSelectPensionSyncIntermediaryRow> {
            private global::System.Data.DataColumn columnstrIdentifier;

            public spxSelectPensionSyncIntermediaryDataTable() {
                this.TableName = "spxSelectPensionSyncIntermediary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strIdentifierColumn { get { return this.columnstrIdentifier; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectPensionSyncIntermediaryRow this[int index] { get { return ((spxSelectPensionSyncIntermediaryRow)(this.Rows[index])); } }

            public void AddspxSelectPensionSyncIntermediaryRow(spxSelectPensionSyncIntermediaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectPensionSyncIntermediaryDataTable cln = ((spxSelectPensionSyncIntermediaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectPensionSyncIntermediaryDataTable(); }

            internal void InitVars() {
                this.columnstrIdentifier = base.Columns["strIdentifier"];
            }

            private void InitClass() {
                this.columnstrIdentifier = new global::System.Data.DataColumn("strIdentifier", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIdentifier);
            }

            public spxSelectPensionSyncIntermediaryRow NewspxSelectPensionSyncIntermediaryRow() { return ((spxSelectPensionSyncIntermediaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectPensionSyncIntermediaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectPensionSyncIntermediaryRow); }
        }

        public partial class spxSelectPensionSyncIntermediaryRow : global::System.Data.DataRow {
            private spxSelectPensionSyncIntermediaryDataTable tablespxSelectPensionSyncIntermediary;

            internal spxSelectPensionSyncIntermediaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectPensionSyncIntermediary = ((spxSelectPensionSyncIntermediaryDataTable)(this.Table)); }

            public string strIdentifier {
                get {
                    try { return ((string)(this[this.tablespxSelectPensionSyncIntermediary.strIdentifierColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIdentifier' in table 'spxSelectPensionSyncIntermediary' is DBNull.", e); }
                }
                set { this[this.tablespxSelectPensionSyncIntermediary.strIdentifierColumn] = value; }
            }
        }
    }
}
