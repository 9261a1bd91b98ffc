// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyKeyFieldsWithMigrationMessage : global::System.Data.DataSet {
        private vwCompanyKeyFieldsWithMigrationMessageDataTable tablevwCompanyKeyFieldsWithMigrationMessage;

        public dstxCompanyKeyFieldsWithMigrationMessage() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyKeyFieldsWithMigrationMessageDataTable vwCompanyKeyFieldsWithMigrationMessage { get { return this.tablevwCompanyKeyFieldsWithMigrationMessage; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyKeyFieldsWithMigrationMessage cln = ((dstxCompanyKeyFieldsWithMigrationMessage)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyKeyFieldsWithMigrationMessage = ((vwCompanyKeyFieldsWithMigrationMessageDataTable)(base.Tables["vwCompanyKeyFieldsWithMigrationMessage"]));
            if ((this.tablevwCompanyKeyFieldsWithMigrationMessage != null)) {
                this.tablevwCompanyKeyFieldsWithMigrationMessage.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyKeyFieldsWithMigrationMessage";
            this.tablevwCompanyKeyFieldsWithMigrationMessage = new vwCompanyKeyFieldsWithMigrationMessageDataTable();
            base.Tables.Add(this.tablevwCompanyKeyFieldsWithMigrationMessage);
        }

        public partial class vwCompanyKeyFieldsWithMigrationMessageDataTable : global::System.Data.TypedTableBase<vwCompanyKeyFieldsWithMigrationMessageRow> {

            public vwCompanyKeyFieldsWithMigrationMessageDataTable() {
                this.TableName = "vwCompanyKeyFieldsWithMigrationMessage";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwCompanyKeyFieldsWithMigrationMessageRow this[int index] { get { return ((vwCompanyKeyFieldsWithMigrationMessageRow)(this.Rows[index])); } }

            public void AddvwCompanyKeyFieldsWithMigrationMessageRow(vwCompanyKeyFieldsWithMigrationMessageRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyKeyFieldsWithMigrationMessageDataTable cln = ((vwCompanyKeyFieldsWithMigrationMessageDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyKeyFieldsWithMigrationMessageDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwCompanyKeyFieldsWithMigrationMessageRow NewvwCompanyKeyFieldsWithMigrationMessageRow() { return ((vwCompanyKeyFieldsWithMigrationMessageRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyKeyFieldsWithMigrationMessageRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyKeyFieldsWithMigrationMessageRow); }
        }

        public partial class vwCompanyKeyFieldsWithMigrationMessageRow : global::System.Data.DataRow {
            private vwCompanyKeyFieldsWithMigrationMessageDataTable tablevwCompanyKeyFieldsWithMigrationMessage;

            internal vwCompanyKeyFieldsWithMigrationMessageRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyKeyFieldsWithMigrationMessage = ((vwCompanyKeyFieldsWithMigrationMessageDataTable)(this.Table)); }
        }
    }
}
