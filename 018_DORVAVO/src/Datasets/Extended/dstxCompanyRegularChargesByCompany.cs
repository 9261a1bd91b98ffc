// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyRegularChargesByCompany : global::System.Data.DataSet {
        private spxSelectCompanyRegularChargesByCompanyDataTable tablespxSelectCompanyRegularChargesByCompany;

        public dstxCompanyRegularChargesByCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectCompanyRegularChargesByCompanyDataTable spxSelectCompanyRegularChargesByCompany { get { return this.tablespxSelectCompanyRegularChargesByCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyRegularChargesByCompany cln = ((dstxCompanyRegularChargesByCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectCompanyRegularChargesByCompany = ((spxSelectCompanyRegularChargesByCompanyDataTable)(base.Tables["spxSelectCompanyRegularChargesByCompany"]));
            if ((this.tablespxSelectCompanyRegularChargesByCompany != null)) {
                this.tablespxSelectCompanyRegularChargesByCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyRegularChargesByCompany";
            this.tablespxSelectCompanyRegularChargesByCompany = new spxSelectCompanyRegularChargesByCompanyDataTable();
            base.Tables.Add(this.tablespxSelectCompanyRegularChargesByCompany);
        }

        public partial class spxSelectCompanyRegularChargesByCompanyDataTable : global::System.Data.TypedTableBase<spxSelectCompanyRegularChargesByCompanyRow> {
            private global::System.Data.DataColumn columnlngenmAmountType;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columndblRate;
            private global::System.Data.DataColumn columnstrName;

            public spxSelectCompanyRegularChargesByCompanyDataTable() {
                this.TableName = "spxSelectCompanyRegularChargesByCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngenmAmountTypeColumn { get { return this.columnlngenmAmountType; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn dblRateColumn { get { return this.columndblRate; } }
            public global::System.Data.DataColumn strNameColumn { get { return this.columnstrName; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectCompanyRegularChargesByCompanyRow this[int index] { get { return ((spxSelectCompanyRegularChargesByCompanyRow)(this.Rows[index])); } }

            public void AddspxSelectCompanyRegularChargesByCompanyRow(spxSelectCompanyRegularChargesByCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectCompanyRegularChargesByCompanyDataTable cln = ((spxSelectCompanyRegularChargesByCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectCompanyRegularChargesByCompanyDataTable(); }

            internal void InitVars() {
                this.columnlngenmAmountType = base.Columns["lngenmAmountType"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columndblRate = base.Columns["dblRate"];
                this.columnstrName = base.Columns["strName"];
            }

            private void InitClass() {
                this.columnlngenmAmountType = new global::System.Data.DataColumn("lngenmAmountType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAmountType);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columndblRate = new global::System.Data.DataColumn("dblRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate);
                this.columnstrName = new global::System.Data.DataColumn("strName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrName);
            }

            public spxSelectCompanyRegularChargesByCompanyRow NewspxSelectCompanyRegularChargesByCompanyRow() { return ((spxSelectCompanyRegularChargesByCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectCompanyRegularChargesByCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectCompanyRegularChargesByCompanyRow); }
        }

        public partial class spxSelectCompanyRegularChargesByCompanyRow : global::System.Data.DataRow {
            private spxSelectCompanyRegularChargesByCompanyDataTable tablespxSelectCompanyRegularChargesByCompany;

            internal spxSelectCompanyRegularChargesByCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectCompanyRegularChargesByCompany = ((spxSelectCompanyRegularChargesByCompanyDataTable)(this.Table)); }

            public int lngenmAmountType {
                get {
                    try { return ((int)(this[this.tablespxSelectCompanyRegularChargesByCompany.lngenmAmountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAmountType' in table 'spxSelectCompanyRegularChargesByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyRegularChargesByCompany.lngenmAmountTypeColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tablespxSelectCompanyRegularChargesByCompany.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'spxSelectCompanyRegularChargesByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyRegularChargesByCompany.dblAmountColumn] = value; }
            }

            public double dblRate {
                get {
                    try { return ((double)(this[this.tablespxSelectCompanyRegularChargesByCompany.dblRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate' in table 'spxSelectCompanyRegularChargesByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyRegularChargesByCompany.dblRateColumn] = value; }
            }

            public string strName {
                get {
                    try { return ((string)(this[this.tablespxSelectCompanyRegularChargesByCompany.strNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName' in table 'spxSelectCompanyRegularChargesByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectCompanyRegularChargesByCompany.strNameColumn] = value; }
            }
        }
    }
}
