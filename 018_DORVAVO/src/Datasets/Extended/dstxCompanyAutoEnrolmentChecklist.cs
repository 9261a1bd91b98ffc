// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyAutoEnrolmentChecklist : global::System.Data.DataSet {
        private vwCompanyAutoEnrolmentChecklistDataTable tablevwCompanyAutoEnrolmentChecklist;

        public dstxCompanyAutoEnrolmentChecklist() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyAutoEnrolmentChecklistDataTable vwCompanyAutoEnrolmentChecklist { get { return this.tablevwCompanyAutoEnrolmentChecklist; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyAutoEnrolmentChecklist cln = ((dstxCompanyAutoEnrolmentChecklist)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyAutoEnrolmentChecklist = ((vwCompanyAutoEnrolmentChecklistDataTable)(base.Tables["vwCompanyAutoEnrolmentChecklist"]));
            if ((this.tablevwCompanyAutoEnrolmentChecklist != null)) {
                this.tablevwCompanyAutoEnrolmentChecklist.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyAutoEnrolmentChecklist";
            this.tablevwCompanyAutoEnrolmentChecklist = new vwCompanyAutoEnrolmentChecklistDataTable();
            base.Tables.Add(this.tablevwCompanyAutoEnrolmentChecklist);
        }

        public partial class vwCompanyAutoEnrolmentChecklistDataTable : global::System.Data.TypedTableBase<vwCompanyAutoEnrolmentChecklistRow> {

            public vwCompanyAutoEnrolmentChecklistDataTable() {
                this.TableName = "vwCompanyAutoEnrolmentChecklist";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwCompanyAutoEnrolmentChecklistRow this[int index] { get { return ((vwCompanyAutoEnrolmentChecklistRow)(this.Rows[index])); } }

            public void AddvwCompanyAutoEnrolmentChecklistRow(vwCompanyAutoEnrolmentChecklistRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyAutoEnrolmentChecklistDataTable cln = ((vwCompanyAutoEnrolmentChecklistDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyAutoEnrolmentChecklistDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwCompanyAutoEnrolmentChecklistRow NewvwCompanyAutoEnrolmentChecklistRow() { return ((vwCompanyAutoEnrolmentChecklistRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyAutoEnrolmentChecklistRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyAutoEnrolmentChecklistRow); }
        }

        public partial class vwCompanyAutoEnrolmentChecklistRow : global::System.Data.DataRow {
            private vwCompanyAutoEnrolmentChecklistDataTable tablevwCompanyAutoEnrolmentChecklist;

            internal vwCompanyAutoEnrolmentChecklistRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyAutoEnrolmentChecklist = ((vwCompanyAutoEnrolmentChecklistDataTable)(this.Table)); }
        }
    }
}
