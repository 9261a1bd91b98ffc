// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxApprenticeLevyNIGrsByCompany : global::System.Data.DataSet {
        private vwApprenticeLevyNIGrsByCompanyDataTable tablevwApprenticeLevyNIGrsByCompany;

        public dstxApprenticeLevyNIGrsByCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwApprenticeLevyNIGrsByCompanyDataTable vwApprenticeLevyNIGrsByCompany { get { return this.tablevwApprenticeLevyNIGrsByCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstxApprenticeLevyNIGrsByCompany cln = ((dstxApprenticeLevyNIGrsByCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwApprenticeLevyNIGrsByCompany = ((vwApprenticeLevyNIGrsByCompanyDataTable)(base.Tables["vwApprenticeLevyNIGrsByCompany"]));
            if ((this.tablevwApprenticeLevyNIGrsByCompany != null)) {
                this.tablevwApprenticeLevyNIGrsByCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxApprenticeLevyNIGrsByCompany";
            this.tablevwApprenticeLevyNIGrsByCompany = new vwApprenticeLevyNIGrsByCompanyDataTable();
            base.Tables.Add(this.tablevwApprenticeLevyNIGrsByCompany);
        }

        public partial class vwApprenticeLevyNIGrsByCompanyDataTable : global::System.Data.TypedTableBase<vwApprenticeLevyNIGrsByCompanyRow> {

            public vwApprenticeLevyNIGrsByCompanyDataTable() {
                this.TableName = "vwApprenticeLevyNIGrsByCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwApprenticeLevyNIGrsByCompanyRow this[int index] { get { return ((vwApprenticeLevyNIGrsByCompanyRow)(this.Rows[index])); } }

            public void AddvwApprenticeLevyNIGrsByCompanyRow(vwApprenticeLevyNIGrsByCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwApprenticeLevyNIGrsByCompanyDataTable cln = ((vwApprenticeLevyNIGrsByCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwApprenticeLevyNIGrsByCompanyDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwApprenticeLevyNIGrsByCompanyRow NewvwApprenticeLevyNIGrsByCompanyRow() { return ((vwApprenticeLevyNIGrsByCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwApprenticeLevyNIGrsByCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwApprenticeLevyNIGrsByCompanyRow); }
        }

        public partial class vwApprenticeLevyNIGrsByCompanyRow : global::System.Data.DataRow {
            private vwApprenticeLevyNIGrsByCompanyDataTable tablevwApprenticeLevyNIGrsByCompany;

            internal vwApprenticeLevyNIGrsByCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwApprenticeLevyNIGrsByCompany = ((vwApprenticeLevyNIGrsByCompanyDataTable)(this.Table)); }
        }
    }
}
