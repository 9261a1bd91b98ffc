// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalDivision : global::System.Data.DataSet {
        private vwPortalDivisionDataTable tablevwPortalDivision;

        public dstxPortalDivision() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalDivisionDataTable vwPortalDivision { get { return this.tablevwPortalDivision; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalDivision cln = ((dstxPortalDivision)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalDivision = ((vwPortalDivisionDataTable)(base.Tables["vwPortalDivision"]));
            if ((this.tablevwPortalDivision != null)) {
                this.tablevwPortalDivision.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalDivision";
            this.tablevwPortalDivision = new vwPortalDivisionDataTable();
            base.Tables.Add(this.tablevwPortalDivision);
        }

        public partial class vwPortalDivisionDataTable : global::System.Data.TypedTableBase<vwPortalDivisionRow> {

            public vwPortalDivisionDataTable() {
                this.TableName = "vwPortalDivision";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPortalDivisionRow this[int index] { get { return ((vwPortalDivisionRow)(this.Rows[index])); } }

            public void AddvwPortalDivisionRow(vwPortalDivisionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalDivisionDataTable cln = ((vwPortalDivisionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalDivisionDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPortalDivisionRow NewvwPortalDivisionRow() { return ((vwPortalDivisionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalDivisionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalDivisionRow); }
        }

        public partial class vwPortalDivisionRow : global::System.Data.DataRow {
            private vwPortalDivisionDataTable tablevwPortalDivision;

            internal vwPortalDivisionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalDivision = ((vwPortalDivisionDataTable)(this.Table)); }
        }
    }
}
