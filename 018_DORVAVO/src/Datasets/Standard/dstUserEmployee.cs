// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstUserEmployee : global::System.Data.DataSet {
        private tblUserEmployeeDataTable tabletblUserEmployee;

        public dstUserEmployee() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblUserEmployeeDataTable tblUserEmployee { get { return this.tabletblUserEmployee; } }

        public override global::System.Data.DataSet Clone() {
            dstUserEmployee cln = ((dstUserEmployee)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblUserEmployee = ((tblUserEmployeeDataTable)(base.Tables["tblUserEmployee"]));
            if ((this.tabletblUserEmployee != null)) {
                this.tabletblUserEmployee.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstUserEmployee";
            this.tabletblUserEmployee = new tblUserEmployeeDataTable();
            base.Tables.Add(this.tabletblUserEmployee);
        }

        public partial class tblUserEmployeeDataTable : global::System.Data.TypedTableBase<tblUserEmployeeRow> {
            private global::System.Data.DataColumn columnlngPKUserEmployee;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngFKEmployee;

            public tblUserEmployeeDataTable() {
                this.TableName = "tblUserEmployee";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKUserEmployeeColumn { get { return this.columnlngPKUserEmployee; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }

            public int Count { get { return this.Rows.Count; } }

            public tblUserEmployeeRow this[int index] { get { return ((tblUserEmployeeRow)(this.Rows[index])); } }

            public void AddtblUserEmployeeRow(tblUserEmployeeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblUserEmployeeDataTable cln = ((tblUserEmployeeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblUserEmployeeDataTable(); }

            internal void InitVars() {
                this.columnlngPKUserEmployee = base.Columns["lngPKUserEmployee"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
            }

            private void InitClass() {
                this.columnlngPKUserEmployee = new global::System.Data.DataColumn("lngPKUserEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKUserEmployee);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
            }

            public tblUserEmployeeRow NewtblUserEmployeeRow() { return ((tblUserEmployeeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblUserEmployeeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblUserEmployeeRow); }
        }

        public partial class tblUserEmployeeRow : global::System.Data.DataRow {
            private tblUserEmployeeDataTable tabletblUserEmployee;

            internal tblUserEmployeeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblUserEmployee = ((tblUserEmployeeDataTable)(this.Table)); }

            public int lngPKUserEmployee {
                get {
                    try { return ((int)(this[this.tabletblUserEmployee.lngPKUserEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKUserEmployee' in table 'tblUserEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblUserEmployee.lngPKUserEmployeeColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblUserEmployee.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblUserEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblUserEmployee.lngFKUserColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblUserEmployee.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblUserEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblUserEmployee.lngFKEmployeeColumn] = value; }
            }
        }
    }
}
