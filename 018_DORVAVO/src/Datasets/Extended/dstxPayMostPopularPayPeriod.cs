// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPayMostPopularPayPeriod : global::System.Data.DataSet {
        private spxSelectPayMostPopularPayPeriodDataTable tablespxSelectPayMostPopularPayPeriod;

        public dstxPayMostPopularPayPeriod() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectPayMostPopularPayPeriodDataTable spxSelectPayMostPopularPayPeriod { get { return this.tablespxSelectPayMostPopularPayPeriod; } }

        public override global::System.Data.DataSet Clone() {
            dstxPayMostPopularPayPeriod cln = ((dstxPayMostPopularPayPeriod)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectPayMostPopularPayPeriod = ((spxSelectPayMostPopularPayPeriodDataTable)(base.Tables["spxSelectPayMostPopularPayPeriod"]));
            if ((this.tablespxSelectPayMostPopularPayPeriod != null)) {
                this.tablespxSelectPayMostPopularPayPeriod.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPayMostPopularPayPeriod";
            this.tablespxSelectPayMostPopularPayPeriod = new spxSelectPayMostPopularPayPeriodDataTable();
            base.Tables.Add(this.tablespxSelectPayMostPopularPayPeriod);
        }

        public partial class spxSelectPayMostPopularPayPeriodDataTable : global::System.Data.TypedTableBase<spxSelectPayMostPopularPayPeriodRow> {
            private global::System.Data.DataColumn columnlngLastPayWM;

            public spxSelectPayMostPopularPayPeriodDataTable() {
                this.TableName = "spxSelectPayMostPopularPayPeriod";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngLastPayWMColumn { get { return this.columnlngLastPayWM; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectPayMostPopularPayPeriodRow this[int index] { get { return ((spxSelectPayMostPopularPayPeriodRow)(this.Rows[index])); } }

            public void AddspxSelectPayMostPopularPayPeriodRow(spxSelectPayMostPopularPayPeriodRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectPayMostPopularPayPeriodDataTable cln = ((spxSelectPayMostPopularPayPeriodDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectPayMostPopularPayPeriodDataTable(); }

            internal void InitVars() {
                this.columnlngLastPayWM = base.Columns["lngLastPayWM"];
            }

            private void InitClass() {
                this.columnlngLastPayWM = new global::System.Data.DataColumn("lngLastPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLastPayWM);
            }

            public spxSelectPayMostPopularPayPeriodRow NewspxSelectPayMostPopularPayPeriodRow() { return ((spxSelectPayMostPopularPayPeriodRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectPayMostPopularPayPeriodRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectPayMostPopularPayPeriodRow); }
        }

        public partial class spxSelectPayMostPopularPayPeriodRow : global::System.Data.DataRow {
            private spxSelectPayMostPopularPayPeriodDataTable tablespxSelectPayMostPopularPayPeriod;

            internal spxSelectPayMostPopularPayPeriodRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectPayMostPopularPayPeriod = ((spxSelectPayMostPopularPayPeriodDataTable)(this.Table)); }

            public int lngLastPayWM {
                get {
                    try { return ((int)(this[this.tablespxSelectPayMostPopularPayPeriod.lngLastPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastPayWM' in table 'spxSelectPayMostPopularPayPeriod' is DBNull.", e); }
                }
                set { this[this.tablespxSelectPayMostPopularPayPeriod.lngLastPayWMColumn] = value; }
            }
        }
    }
}
