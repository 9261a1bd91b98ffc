// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstUserCompetency : global::System.Data.DataSet {
        private tblUserCompetencyDataTable tabletblUserCompetency;

        public dstUserCompetency() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblUserCompetencyDataTable tblUserCompetency { get { return this.tabletblUserCompetency; } }

        public override global::System.Data.DataSet Clone() {
            dstUserCompetency cln = ((dstUserCompetency)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblUserCompetency = ((tblUserCompetencyDataTable)(base.Tables["tblUserCompetency"]));
            if ((this.tabletblUserCompetency != null)) {
                this.tabletblUserCompetency.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstUserCompetency";
            this.tabletblUserCompetency = new tblUserCompetencyDataTable();
            base.Tables.Add(this.tabletblUserCompetency);
        }

        public partial class tblUserCompetencyDataTable : global::System.Data.TypedTableBase<tblUserCompetencyRow> {
            private global::System.Data.DataColumn columnlngPKUserCompetency;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngFKActivityType;

            public tblUserCompetencyDataTable() {
                this.TableName = "tblUserCompetency";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKUserCompetencyColumn { get { return this.columnlngPKUserCompetency; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngFKActivityTypeColumn { get { return this.columnlngFKActivityType; } }

            public int Count { get { return this.Rows.Count; } }

            public tblUserCompetencyRow this[int index] { get { return ((tblUserCompetencyRow)(this.Rows[index])); } }

            public void AddtblUserCompetencyRow(tblUserCompetencyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblUserCompetencyDataTable cln = ((tblUserCompetencyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblUserCompetencyDataTable(); }

            internal void InitVars() {
                this.columnlngPKUserCompetency = base.Columns["lngPKUserCompetency"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngFKActivityType = base.Columns["lngFKActivityType"];
            }

            private void InitClass() {
                this.columnlngPKUserCompetency = new global::System.Data.DataColumn("lngPKUserCompetency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKUserCompetency);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngFKActivityType = new global::System.Data.DataColumn("lngFKActivityType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKActivityType);
            }

            public tblUserCompetencyRow NewtblUserCompetencyRow() { return ((tblUserCompetencyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblUserCompetencyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblUserCompetencyRow); }
        }

        public partial class tblUserCompetencyRow : global::System.Data.DataRow {
            private tblUserCompetencyDataTable tabletblUserCompetency;

            internal tblUserCompetencyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblUserCompetency = ((tblUserCompetencyDataTable)(this.Table)); }

            public int lngPKUserCompetency {
                get {
                    try { return ((int)(this[this.tabletblUserCompetency.lngPKUserCompetencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKUserCompetency' in table 'tblUserCompetency' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompetency.lngPKUserCompetencyColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblUserCompetency.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblUserCompetency' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompetency.lngFKUserColumn] = value; }
            }

            public int lngFKActivityType {
                get {
                    try { return ((int)(this[this.tabletblUserCompetency.lngFKActivityTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKActivityType' in table 'tblUserCompetency' is DBNull.", e); }
                }
                set { this[this.tabletblUserCompetency.lngFKActivityTypeColumn] = value; }
            }
        }
    }
}
