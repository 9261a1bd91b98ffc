// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalDepartment : global::System.Data.DataSet {
        private vwPortalDepartmentDataTable tablevwPortalDepartment;

        public dstxPortalDepartment() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalDepartmentDataTable vwPortalDepartment { get { return this.tablevwPortalDepartment; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalDepartment cln = ((dstxPortalDepartment)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalDepartment = ((vwPortalDepartmentDataTable)(base.Tables["vwPortalDepartment"]));
            if ((this.tablevwPortalDepartment != null)) {
                this.tablevwPortalDepartment.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalDepartment";
            this.tablevwPortalDepartment = new vwPortalDepartmentDataTable();
            base.Tables.Add(this.tablevwPortalDepartment);
        }

        public partial class vwPortalDepartmentDataTable : global::System.Data.TypedTableBase<vwPortalDepartmentRow> {

            public vwPortalDepartmentDataTable() {
                this.TableName = "vwPortalDepartment";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPortalDepartmentRow this[int index] { get { return ((vwPortalDepartmentRow)(this.Rows[index])); } }

            public void AddvwPortalDepartmentRow(vwPortalDepartmentRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalDepartmentDataTable cln = ((vwPortalDepartmentDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalDepartmentDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPortalDepartmentRow NewvwPortalDepartmentRow() { return ((vwPortalDepartmentRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalDepartmentRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalDepartmentRow); }
        }

        public partial class vwPortalDepartmentRow : global::System.Data.DataRow {
            private vwPortalDepartmentDataTable tablevwPortalDepartment;

            internal vwPortalDepartmentRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalDepartment = ((vwPortalDepartmentDataTable)(this.Table)); }
        }
    }
}
