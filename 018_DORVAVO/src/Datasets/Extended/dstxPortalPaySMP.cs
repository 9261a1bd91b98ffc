// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPaySMP : global::System.Data.DataSet {
        private vwPortalPaySMPDataTable tablevwPortalPaySMP;

        public dstxPortalPaySMP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPaySMPDataTable vwPortalPaySMP { get { return this.tablevwPortalPaySMP; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPaySMP cln = ((dstxPortalPaySMP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPaySMP = ((vwPortalPaySMPDataTable)(base.Tables["vwPortalPaySMP"]));
            if ((this.tablevwPortalPaySMP != null)) {
                this.tablevwPortalPaySMP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPaySMP";
            this.tablevwPortalPaySMP = new vwPortalPaySMPDataTable();
            base.Tables.Add(this.tablevwPortalPaySMP);
        }

        public partial class vwPortalPaySMPDataTable : global::System.Data.TypedTableBase<vwPortalPaySMPRow> {

            public vwPortalPaySMPDataTable() {
                this.TableName = "vwPortalPaySMP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPortalPaySMPRow this[int index] { get { return ((vwPortalPaySMPRow)(this.Rows[index])); } }

            public void AddvwPortalPaySMPRow(vwPortalPaySMPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPaySMPDataTable cln = ((vwPortalPaySMPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPaySMPDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPortalPaySMPRow NewvwPortalPaySMPRow() { return ((vwPortalPaySMPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPaySMPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPaySMPRow); }
        }

        public partial class vwPortalPaySMPRow : global::System.Data.DataRow {
            private vwPortalPaySMPDataTable tablevwPortalPaySMP;

            internal vwPortalPaySMPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPaySMP = ((vwPortalPaySMPDataTable)(this.Table)); }
        }
    }
}
