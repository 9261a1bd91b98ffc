// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyRegularChargesByCompanyAndName : global::System.Data.DataSet {
        private spxSelectCompanyRegularChargesByCompanyAndNameDataTable tablespxSelectCompanyRegularChargesByCompanyAndName;

        public dstxCompanyRegularChargesByCompanyAndName() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectCompanyRegularChargesByCompanyAndNameDataTable spxSelectCompanyRegularChargesByCompanyAndName { get { return this.tablespxSelectCompanyRegularChargesByCompanyAndName; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyRegularChargesByCompanyAndName cln = ((dstxCompanyRegularChargesByCompanyAndName)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectCompanyRegularChargesByCompanyAndName = ((spxSelectCompanyRegularChargesByCompanyAndNameDataTable)(base.Tables["spxSelectCompanyRegularChargesByCompanyAndName"]));
            if ((this.tablespxSelectCompanyRegularChargesByCompanyAndName != null)) {
                this.tablespxSelectCompanyRegularChargesByCompanyAndName.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyRegularChargesByCompanyAndName";
            this.tablespxSelectCompanyRegularChargesByCompanyAndName = new spxSelectCompanyRegularChargesByCompanyAndNameDataTable();
            base.Tables.Add(this.tablespxSelectCompanyRegularChargesByCompanyAndName);
        }

        public partial class spxSelectCompanyRegularChargesByCompanyAndNameDataTable : global::System.Data.TypedTableBase<spxSelectCompanyRegularChargesByCompanyAndNameRow> {

            public spxSelectCompanyRegularChargesByCompanyAndNameDataTable() {
                this.TableName = "spxSelectCompanyRegularChargesByCompanyAndName";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public spxSelectCompanyRegularChargesByCompanyAndNameRow this[int index] { get { return ((spxSelectCompanyRegularChargesByCompanyAndNameRow)(this.Rows[index])); } }

            public void AddspxSelectCompanyRegularChargesByCompanyAndNameRow(spxSelectCompanyRegularChargesByCompanyAndNameRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectCompanyRegularChargesByCompanyAndNameDataTable cln = ((spxSelectCompanyRegularChargesByCompanyAndNameDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectCompanyRegularChargesByCompanyAndNameDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public spxSelectCompanyRegularChargesByCompanyAndNameRow NewspxSelectCompanyRegularChargesByCompanyAndNameRow() { return ((spxSelectCompanyRegularChargesByCompanyAndNameRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectCompanyRegularChargesByCompanyAndNameRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectCompanyRegularChargesByCompanyAndNameRow); }
        }

        public partial class spxSelectCompanyRegularChargesByCompanyAndNameRow : global::System.Data.DataRow {
            private spxSelectCompanyRegularChargesByCompanyAndNameDataTable tablespxSelectCompanyRegularChargesByCompanyAndName;

            internal spxSelectCompanyRegularChargesByCompanyAndNameRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectCompanyRegularChargesByCompanyAndName = ((spxSelectCompanyRegularChargesByCompanyAndNameDataTable)(this.Table)); }
        }
    }
}
