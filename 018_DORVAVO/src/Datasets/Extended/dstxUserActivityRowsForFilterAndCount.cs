// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxUserActivityRowsForFilterAndCount : global::System.Data.DataSet {
        private spxSelectUserActivitiesForKPIsDataTable tablespxSelectUserActivitiesForKPIs;

        public dstxUserActivityRowsForFilterAndCount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectUserActivitiesForKPIsDataTable spxSelectUserActivitiesForKPIs { get { return this.tablespxSelectUserActivitiesForKPIs; } }

        public override global::System.Data.DataSet Clone() {
            dstxUserActivityRowsForFilterAndCount cln = ((dstxUserActivityRowsForFilterAndCount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectUserActivitiesForKPIs = ((spxSelectUserActivitiesForKPIsDataTable)(base.Tables["spxSelectUserActivitiesForKPIs"]));
            if ((this.tablespxSelectUserActivitiesForKPIs != null)) {
                this.tablespxSelectUserActivitiesForKPIs.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxUserActivityRowsForFilterAndCount";
            this.tablespxSelectUserActivitiesForKPIs = new spxSelectUserActivitiesForKPIsDataTable();
            base.Tables.Add(this.tablespxSelectUserActivitiesForKPIs);
        }

        public partial class spxSelectUserActivitiesForKPIsDataTable : global::System.Data.TypedTableBase<spxSelectUserActivitiesForKPIsRow> {
            private global::System.Data.DataColumn columnlngenmState;

            public spxSelectUserActivitiesForKPIsDataTable() {
                this.TableName = "spxSelectUserActivitiesForKPIs";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngenmStateColumn { get { return this.columnlngenmState; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectUserActivitiesForKPIsRow this[int index] { get { return ((spxSelectUserActivitiesForKPIsRow)(this.Rows[index])); } }

            public void AddspxSelectUserActivitiesForKPIsRow(spxSelectUserActivitiesForKPIsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectUserActivitiesForKPIsDataTable cln = ((spxSelectUserActivitiesForKPIsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectUserActivitiesForKPIsDataTable(); }

            internal void InitVars() {
                this.columnlngenmState = base.Columns["lngenmState"];
            }

            private void InitClass() {
                this.columnlngenmState = new global::System.Data.DataColumn("lngenmState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmState);
            }

            public spxSelectUserActivitiesForKPIsRow NewspxSelectUserActivitiesForKPIsRow() { return ((spxSelectUserActivitiesForKPIsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectUserActivitiesForKPIsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectUserActivitiesForKPIsRow); }
        }

        public partial class spxSelectUserActivitiesForKPIsRow : global::System.Data.DataRow {
            private spxSelectUserActivitiesForKPIsDataTable tablespxSelectUserActivitiesForKPIs;

            internal spxSelectUserActivitiesForKPIsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectUserActivitiesForKPIs = ((spxSelectUserActivitiesForKPIsDataTable)(this.Table)); }

            public int lngenmState {
                get {
                    try { return ((int)(this[this.tablespxSelectUserActivitiesForKPIs.lngenmStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmState' in table 'spxSelectUserActivitiesForKPIs' is DBNull.", e); }
                }
                set { this[this.tablespxSelectUserActivitiesForKPIs.lngenmStateColumn] = value; }
            }
        }
    }
}
