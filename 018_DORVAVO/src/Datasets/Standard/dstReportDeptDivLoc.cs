// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReportDeptDivLoc : global::System.Data.DataSet {
        private tblReportDeptDivLocDataTable tabletblReportDeptDivLoc;

        public dstReportDeptDivLoc() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportDeptDivLocDataTable tblReportDeptDivLoc { get { return this.tabletblReportDeptDivLoc; } }

        public override global::System.Data.DataSet Clone() {
            dstReportDeptDivLoc cln = ((dstReportDeptDivLoc)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReportDeptDivLoc = ((tblReportDeptDivLocDataTable)(base.Tables["tblReportDeptDivLoc"]));
            if ((this.tabletblReportDeptDivLoc != null)) {
                this.tabletblReportDeptDivLoc.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReportDeptDivLoc";
            this.tabletblReportDeptDivLoc = new tblReportDeptDivLocDataTable();
            base.Tables.Add(this.tabletblReportDeptDivLoc);
        }

        public partial class tblReportDeptDivLocDataTable : global::System.Data.TypedTableBase<tblReportDeptDivLocRow> {
            private global::System.Data.DataColumn columnlngPKReportDeptDivLoc;
            private global::System.Data.DataColumn columnlngFKReport;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngLevelCbo1;
            private global::System.Data.DataColumn columnlngLevelCbo2;
            private global::System.Data.DataColumn columnlngLevelCbo3;

            public tblReportDeptDivLocDataTable() {
                this.TableName = "tblReportDeptDivLoc";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportDeptDivLocColumn { get { return this.columnlngPKReportDeptDivLoc; } }
            public global::System.Data.DataColumn lngFKReportColumn { get { return this.columnlngFKReport; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngLevelCbo1Column { get { return this.columnlngLevelCbo1; } }
            public global::System.Data.DataColumn lngLevelCbo2Column { get { return this.columnlngLevelCbo2; } }
            public global::System.Data.DataColumn lngLevelCbo3Column { get { return this.columnlngLevelCbo3; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportDeptDivLocRow this[int index] { get { return ((tblReportDeptDivLocRow)(this.Rows[index])); } }

            public void AddtblReportDeptDivLocRow(tblReportDeptDivLocRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportDeptDivLocDataTable cln = ((tblReportDeptDivLocDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportDeptDivLocDataTable(); }

            internal void InitVars() {
                this.columnlngPKReportDeptDivLoc = base.Columns["lngPKReportDeptDivLoc"];
                this.columnlngFKReport = base.Columns["lngFKReport"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngLevelCbo1 = base.Columns["lngLevelCbo1"];
                this.columnlngLevelCbo2 = base.Columns["lngLevelCbo2"];
                this.columnlngLevelCbo3 = base.Columns["lngLevelCbo3"];
            }

            private void InitClass() {
                this.columnlngPKReportDeptDivLoc = new global::System.Data.DataColumn("lngPKReportDeptDivLoc", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReportDeptDivLoc);
                this.columnlngFKReport = new global::System.Data.DataColumn("lngFKReport", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKReport);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngLevelCbo1 = new global::System.Data.DataColumn("lngLevelCbo1", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLevelCbo1);
                this.columnlngLevelCbo2 = new global::System.Data.DataColumn("lngLevelCbo2", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLevelCbo2);
                this.columnlngLevelCbo3 = new global::System.Data.DataColumn("lngLevelCbo3", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLevelCbo3);
            }

            public tblReportDeptDivLocRow NewtblReportDeptDivLocRow() { return ((tblReportDeptDivLocRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportDeptDivLocRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportDeptDivLocRow); }
        }

        public partial class tblReportDeptDivLocRow : global::System.Data.DataRow {
            private tblReportDeptDivLocDataTable tabletblReportDeptDivLoc;

            internal tblReportDeptDivLocRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReportDeptDivLoc = ((tblReportDeptDivLocDataTable)(this.Table)); }

            public int lngPKReportDeptDivLoc {
                get {
                    try { return ((int)(this[this.tabletblReportDeptDivLoc.lngPKReportDeptDivLocColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportDeptDivLoc' in table 'tblReportDeptDivLoc' is DBNull.", e); }
                }
                set { this[this.tabletblReportDeptDivLoc.lngPKReportDeptDivLocColumn] = value; }
            }

            public int lngFKReport {
                get {
                    try { return ((int)(this[this.tabletblReportDeptDivLoc.lngFKReportColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKReport' in table 'tblReportDeptDivLoc' is DBNull.", e); }
                }
                set { this[this.tabletblReportDeptDivLoc.lngFKReportColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblReportDeptDivLoc.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblReportDeptDivLoc' is DBNull.", e); }
                }
                set { this[this.tabletblReportDeptDivLoc.lngFKCompanyColumn] = value; }
            }

            public int lngLevelCbo1 {
                get {
                    try { return ((int)(this[this.tabletblReportDeptDivLoc.lngLevelCbo1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLevelCbo1' in table 'tblReportDeptDivLoc' is DBNull.", e); }
                }
                set { this[this.tabletblReportDeptDivLoc.lngLevelCbo1Column] = value; }
            }

            public int lngLevelCbo2 {
                get {
                    try { return ((int)(this[this.tabletblReportDeptDivLoc.lngLevelCbo2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLevelCbo2' in table 'tblReportDeptDivLoc' is DBNull.", e); }
                }
                set { this[this.tabletblReportDeptDivLoc.lngLevelCbo2Column] = value; }
            }

            public int lngLevelCbo3 {
                get {
                    try { return ((int)(this[this.tabletblReportDeptDivLoc.lngLevelCbo3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLevelCbo3' in table 'tblReportDeptDivLoc' is DBNull.", e); }
                }
                set { this[this.tabletblReportDeptDivLoc.lngLevelCbo3Column] = value; }
            }
        }
    }
}
