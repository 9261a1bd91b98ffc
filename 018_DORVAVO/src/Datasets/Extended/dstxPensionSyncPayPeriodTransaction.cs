// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPensionSyncPayPeriodTransaction : global::System.Data.DataSet {
        private spxSelectPensionSyncTransactionByStatusDataTable tablespxSelectPensionSyncTransactionByStatus;

        public dstxPensionSyncPayPeriodTransaction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectPensionSyncTransactionByStatusDataTable spxSelectPensionSyncTransactionByStatus { get { return this.tablespxSelectPensionSyncTransactionByStatus; } }

        public override global::System.Data.DataSet Clone() {
            dstxPensionSyncPayPeriodTransaction cln = ((dstxPensionSyncPayPeriodTransaction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectPensionSyncTransactionByStatus = ((spxSelectPensionSyncTransactionByStatusDataTable)(base.Tables["spxSelectPensionSyncTransactionByStatus"]));
            if ((this.tablespxSelectPensionSyncTransactionByStatus != null)) {
                this.tablespxSelectPensionSyncTransactionByStatus.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPensionSyncPayPeriodTransaction";
            this.tablespxSelectPensionSyncTransactionByStatus = new spxSelectPensionSyncTransactionByStatusDataTable();
            base.Tables.Add(this.tablespxSelectPensionSyncTransactionByStatus);
        }

        public partial class spxSelectPensionSyncTransactionByStatusDataTable : global::System.Data.TypedTableBase<spxSelectPensionSyncTransactionByStatusRow> {

            public spxSelectPensionSyncTransactionByStatusDataTable() {
                this.TableName = "spxSelectPensionSyncTransactionByStatus";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public spxSelectPensionSyncTransactionByStatusRow this[int index] { get { return ((spxSelectPensionSyncTransactionByStatusRow)(this.Rows[index])); } }

            public void AddspxSelectPensionSyncTransactionByStatusRow(spxSelectPensionSyncTransactionByStatusRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectPensionSyncTransactionByStatusDataTable cln = ((spxSelectPensionSyncTransactionByStatusDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectPensionSyncTransactionByStatusDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public spxSelectPensionSyncTransactionByStatusRow NewspxSelectPensionSyncTransactionByStatusRow() { return ((spxSelectPensionSyncTransactionByStatusRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectPensionSyncTransactionByStatusRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectPensionSyncTransactionByStatusRow); }
        }

        public partial class spxSelectPensionSyncTransactionByStatusRow : global::System.Data.DataRow {
            private spxSelectPensionSyncTransactionByStatusDataTable tablespxSelectPensionSyncTransactionByStatus;

            internal spxSelectPensionSyncTransactionByStatusRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectPensionSyncTransactionByStatus = ((spxSelectPensionSyncTransactionByStatusDataTable)(this.Table)); }
        }
    }
}
