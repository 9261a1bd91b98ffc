// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstDepartmentCosting : global::System.Data.DataSet {
        private tblDepartmentCostingDataTable tabletblDepartmentCosting;

        public dstDepartmentCosting() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblDepartmentCostingDataTable tblDepartmentCosting { get { return this.tabletblDepartmentCosting; } }

        public override global::System.Data.DataSet Clone() {
            dstDepartmentCosting cln = ((dstDepartmentCosting)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblDepartmentCosting = ((tblDepartmentCostingDataTable)(base.Tables["tblDepartmentCosting"]));
            if ((this.tabletblDepartmentCosting != null)) {
                this.tabletblDepartmentCosting.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstDepartmentCosting";
            this.tabletblDepartmentCosting = new tblDepartmentCostingDataTable();
            base.Tables.Add(this.tabletblDepartmentCosting);
        }

        public partial class tblDepartmentCostingDataTable : global::System.Data.TypedTableBase<tblDepartmentCostingRow> {
            private global::System.Data.DataColumn columnlngPKDepartmentCosting;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columndblAllocationPercentage;
            private global::System.Data.DataColumn columnlngDepartmentIndex;

            public tblDepartmentCostingDataTable() {
                this.TableName = "tblDepartmentCosting";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKDepartmentCostingColumn { get { return this.columnlngPKDepartmentCosting; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn dblAllocationPercentageColumn { get { return this.columndblAllocationPercentage; } }
            public global::System.Data.DataColumn lngDepartmentIndexColumn { get { return this.columnlngDepartmentIndex; } }

            public int Count { get { return this.Rows.Count; } }

            public tblDepartmentCostingRow this[int index] { get { return ((tblDepartmentCostingRow)(this.Rows[index])); } }

            public void AddtblDepartmentCostingRow(tblDepartmentCostingRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblDepartmentCostingDataTable cln = ((tblDepartmentCostingDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblDepartmentCostingDataTable(); }

            internal void InitVars() {
                this.columnlngPKDepartmentCosting = base.Columns["lngPKDepartmentCosting"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columndblAllocationPercentage = base.Columns["dblAllocationPercentage"];
                this.columnlngDepartmentIndex = base.Columns["lngDepartmentIndex"];
            }

            private void InitClass() {
                this.columnlngPKDepartmentCosting = new global::System.Data.DataColumn("lngPKDepartmentCosting", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKDepartmentCosting);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
                this.columndblAllocationPercentage = new global::System.Data.DataColumn("dblAllocationPercentage", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAllocationPercentage);
                this.columnlngDepartmentIndex = new global::System.Data.DataColumn("lngDepartmentIndex", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDepartmentIndex);
            }

            public tblDepartmentCostingRow NewtblDepartmentCostingRow() { return ((tblDepartmentCostingRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblDepartmentCostingRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblDepartmentCostingRow); }
        }

        public partial class tblDepartmentCostingRow : global::System.Data.DataRow {
            private tblDepartmentCostingDataTable tabletblDepartmentCosting;

            internal tblDepartmentCostingRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblDepartmentCosting = ((tblDepartmentCostingDataTable)(this.Table)); }

            public int lngPKDepartmentCosting {
                get {
                    try { return ((int)(this[this.tabletblDepartmentCosting.lngPKDepartmentCostingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKDepartmentCosting' in table 'tblDepartmentCosting' is DBNull.", e); }
                }
                set { this[this.tabletblDepartmentCosting.lngPKDepartmentCostingColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblDepartmentCosting.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblDepartmentCosting' is DBNull.", e); }
                }
                set { this[this.tabletblDepartmentCosting.lngFKEmployeeColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblDepartmentCosting.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblDepartmentCosting' is DBNull.", e); }
                }
                set { this[this.tabletblDepartmentCosting.lngFKDepartmentColumn] = value; }
            }

            public double dblAllocationPercentage {
                get {
                    try { return ((double)(this[this.tabletblDepartmentCosting.dblAllocationPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAllocationPercentage' in table 'tblDepartmentCosting' is DBNull.", e); }
                }
                set { this[this.tabletblDepartmentCosting.dblAllocationPercentageColumn] = value; }
            }

            public int lngDepartmentIndex {
                get {
                    try { return ((int)(this[this.tabletblDepartmentCosting.lngDepartmentIndexColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngDepartmentIndex' in table 'tblDepartmentCosting' is DBNull.", e); }
                }
                set { this[this.tabletblDepartmentCosting.lngDepartmentIndexColumn] = value; }
            }
        }
    }
}
