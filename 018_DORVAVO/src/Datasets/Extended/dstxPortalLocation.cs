// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalLocation : global::System.Data.DataSet {
        private vwPortalLocationDataTable tablevwPortalLocation;

        public dstxPortalLocation() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalLocationDataTable vwPortalLocation { get { return this.tablevwPortalLocation; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalLocation cln = ((dstxPortalLocation)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalLocation = ((vwPortalLocationDataTable)(base.Tables["vwPortalLocation"]));
            if ((this.tablevwPortalLocation != null)) {
                this.tablevwPortalLocation.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalLocation";
            this.tablevwPortalLocation = new vwPortalLocationDataTable();
            base.Tables.Add(this.tablevwPortalLocation);
        }

        public partial class vwPortalLocationDataTable : global::System.Data.TypedTableBase<vwPortalLocationRow> {

            public vwPortalLocationDataTable() {
                this.TableName = "vwPortalLocation";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPortalLocationRow this[int index] { get { return ((vwPortalLocationRow)(this.Rows[index])); } }

            public void AddvwPortalLocationRow(vwPortalLocationRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalLocationDataTable cln = ((vwPortalLocationDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalLocationDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPortalLocationRow NewvwPortalLocationRow() { return ((vwPortalLocationRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalLocationRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalLocationRow); }
        }

        public partial class vwPortalLocationRow : global::System.Data.DataRow {
            private vwPortalLocationDataTable tablevwPortalLocation;

            internal vwPortalLocationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalLocation = ((vwPortalLocationDataTable)(this.Table)); }
        }
    }
}
