// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPlannedPeriod : global::System.Data.DataSet {
        private tblPlannedPeriodDataTable tabletblPlannedPeriod;

        public dstPlannedPeriod() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPlannedPeriodDataTable tblPlannedPeriod { get { return this.tabletblPlannedPeriod; } }

        public override global::System.Data.DataSet Clone() {
            dstPlannedPeriod cln = ((dstPlannedPeriod)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPlannedPeriod = ((tblPlannedPeriodDataTable)(base.Tables["tblPlannedPeriod"]));
            if ((this.tabletblPlannedPeriod != null)) {
                this.tabletblPlannedPeriod.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPlannedPeriod";
            this.tabletblPlannedPeriod = new tblPlannedPeriodDataTable();
            base.Tables.Add(this.tabletblPlannedPeriod);
        }

        public partial class tblPlannedPeriodDataTable : global::System.Data.TypedTableBase<tblPlannedPeriodRow> {
            private global::System.Data.DataColumn columnlngPKPlannedPeriod;
            private global::System.Data.DataColumn columnlngFKPlannedResource;

            public tblPlannedPeriodDataTable() {
                this.TableName = "tblPlannedPeriod";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPlannedPeriodColumn { get { return this.columnlngPKPlannedPeriod; } }
            public global::System.Data.DataColumn lngFKPlannedResourceColumn { get { return this.columnlngFKPlannedResource; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPlannedPeriodRow this[int index] { get { return ((tblPlannedPeriodRow)(this.Rows[index])); } }

            public void AddtblPlannedPeriodRow(tblPlannedPeriodRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPlannedPeriodDataTable cln = ((tblPlannedPeriodDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPlannedPeriodDataTable(); }

            internal void InitVars() {
                this.columnlngPKPlannedPeriod = base.Columns["lngPKPlannedPeriod"];
                this.columnlngFKPlannedResource = base.Columns["lngFKPlannedResource"];
            }

            private void InitClass() {
                this.columnlngPKPlannedPeriod = new global::System.Data.DataColumn("lngPKPlannedPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPlannedPeriod);
                this.columnlngFKPlannedResource = new global::System.Data.DataColumn("lngFKPlannedResource", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPlannedResource);
            }

            public tblPlannedPeriodRow NewtblPlannedPeriodRow() { return ((tblPlannedPeriodRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPlannedPeriodRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPlannedPeriodRow); }
        }

        public partial class tblPlannedPeriodRow : global::System.Data.DataRow {
            private tblPlannedPeriodDataTable tabletblPlannedPeriod;

            internal tblPlannedPeriodRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPlannedPeriod = ((tblPlannedPeriodDataTable)(this.Table)); }

            public int lngPKPlannedPeriod {
                get {
                    try { return ((int)(this[this.tabletblPlannedPeriod.lngPKPlannedPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPlannedPeriod' in table 'tblPlannedPeriod' is DBNull.", e); }
                }
                set { this[this.tabletblPlannedPeriod.lngPKPlannedPeriodColumn] = value; }
            }

            public int lngFKPlannedResource {
                get {
                    try { return ((int)(this[this.tabletblPlannedPeriod.lngFKPlannedResourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPlannedResource' in table 'tblPlannedPeriod' is DBNull.", e); }
                }
                set { this[this.tabletblPlannedPeriod.lngFKPlannedResourceColumn] = value; }
            }
        }
    }
}
