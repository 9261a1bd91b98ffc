// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPaySPP : global::System.Data.DataSet {
        private vwPortalPaySPPDataTable tablevwPortalPaySPP;

        public dstxPortalPaySPP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPaySPPDataTable vwPortalPaySPP { get { return this.tablevwPortalPaySPP; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPaySPP cln = ((dstxPortalPaySPP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPaySPP = ((vwPortalPaySPPDataTable)(base.Tables["vwPortalPaySPP"]));
            if ((this.tablevwPortalPaySPP != null)) {
                this.tablevwPortalPaySPP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPaySPP";
            this.tablevwPortalPaySPP = new vwPortalPaySPPDataTable();
            base.Tables.Add(this.tablevwPortalPaySPP);
        }

        public partial class vwPortalPaySPPDataTable : global::System.Data.TypedTableBase<vwPortalPaySPPRow> {
            private global::System.Data.DataColumn columnlngPKPaySPP;

            public vwPortalPaySPPDataTable() {
                this.TableName = "vwPortalPaySPP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaySPPColumn { get { return this.columnlngPKPaySPP; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPaySPPRow this[int index] { get { return ((vwPortalPaySPPRow)(this.Rows[index])); } }

            public void AddvwPortalPaySPPRow(vwPortalPaySPPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPaySPPDataTable cln = ((vwPortalPaySPPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPaySPPDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaySPP = base.Columns["lngPKPaySPP"];
            }

            private void InitClass() {
                this.columnlngPKPaySPP = new global::System.Data.DataColumn("lngPKPaySPP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaySPP);
            }

            public vwPortalPaySPPRow NewvwPortalPaySPPRow() { return ((vwPortalPaySPPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPaySPPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPaySPPRow); }
        }

        public partial class vwPortalPaySPPRow : global::System.Data.DataRow {
            private vwPortalPaySPPDataTable tablevwPortalPaySPP;

            internal vwPortalPaySPPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPaySPP = ((vwPortalPaySPPDataTable)(this.Table)); }

            public int lngPKPaySPP {
                get {
                    try { return ((int)(this[this.tablevwPortalPaySPP.lngPKPaySPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaySPP' in table 'vwPortalPaySPP' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPaySPP.lngPKPaySPPColumn] = value; }
            }
        }
    }
}
