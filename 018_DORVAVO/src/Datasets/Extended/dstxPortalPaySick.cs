// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPaySick : global::System.Data.DataSet {
        private vwPortalPaySickDataTable tablevwPortalPaySick;

        public dstxPortalPaySick() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPaySickDataTable vwPortalPaySick { get { return this.tablevwPortalPaySick; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPaySick cln = ((dstxPortalPaySick)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPaySick = ((vwPortalPaySickDataTable)(base.Tables["vwPortalPaySick"]));
            if ((this.tablevwPortalPaySick != null)) {
                this.tablevwPortalPaySick.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPaySick";
            this.tablevwPortalPaySick = new vwPortalPaySickDataTable();
            base.Tables.Add(this.tablevwPortalPaySick);
        }

        public partial class vwPortalPaySickDataTable : global::System.Data.TypedTableBase<vwPortalPaySickRow> {
            private global::System.Data.DataColumn columnlngPKPaySick;

            public vwPortalPaySickDataTable() {
                this.TableName = "vwPortalPaySick";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaySickColumn { get { return this.columnlngPKPaySick; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPaySickRow this[int index] { get { return ((vwPortalPaySickRow)(this.Rows[index])); } }

            public void AddvwPortalPaySickRow(vwPortalPaySickRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPaySickDataTable cln = ((vwPortalPaySickDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPaySickDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaySick = base.Columns["lngPKPaySick"];
            }

            private void InitClass() {
                this.columnlngPKPaySick = new global::System.Data.DataColumn("lngPKPaySick", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaySick);
            }

            public vwPortalPaySickRow NewvwPortalPaySickRow() { return ((vwPortalPaySickRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPaySickRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPaySickRow); }
        }

        public partial class vwPortalPaySickRow : global::System.Data.DataRow {
            private vwPortalPaySickDataTable tablevwPortalPaySick;

            internal vwPortalPaySickRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPaySick = ((vwPortalPaySickDataTable)(this.Table)); }

            public int lngPKPaySick {
                get {
                    try { return ((int)(this[this.tablevwPortalPaySick.lngPKPaySickColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaySick' in table 'vwPortalPaySick' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPaySick.lngPKPaySickColumn] = value; }
            }
        }
    }
}
