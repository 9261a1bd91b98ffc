// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxCompanyPayFrequenciesInOperationWithMaxPeriod : global::System.Data.DataSet {
        private vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable tablevwCompanyPayFrequenciesInOperationWithMaxPeriod;

        public dstxCompanyPayFrequenciesInOperationWithMaxPeriod() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable vwCompanyPayFrequenciesInOperationWithMaxPeriod { get { return this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod; } }

        public override global::System.Data.DataSet Clone() {
            dstxCompanyPayFrequenciesInOperationWithMaxPeriod cln = ((dstxCompanyPayFrequenciesInOperationWithMaxPeriod)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod = ((vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable)(base.Tables["vwCompanyPayFrequenciesInOperationWithMaxPeriod"]));
            if ((this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod != null)) {
                this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxCompanyPayFrequenciesInOperationWithMaxPeriod";
            this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod = new vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable();
            base.Tables.Add(this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod);
        }

        public partial class vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable : global::System.Data.TypedTableBase<vwCompanyPayFrequenciesInOperationWithMaxPeriodRow> {
            private global::System.Data.DataColumn columnlngPKLUPayFrequency;
            private global::System.Data.DataColumn columnlngMaxTaxWM;

            public vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable() {
                this.TableName = "vwCompanyPayFrequenciesInOperationWithMaxPeriod";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUPayFrequencyColumn { get { return this.columnlngPKLUPayFrequency; } }
            public global::System.Data.DataColumn lngMaxTaxWMColumn { get { return this.columnlngMaxTaxWM; } }

            public int Count { get { return this.Rows.Count; } }

            public vwCompanyPayFrequenciesInOperationWithMaxPeriodRow this[int index] { get { return ((vwCompanyPayFrequenciesInOperationWithMaxPeriodRow)(this.Rows[index])); } }

            public void AddvwCompanyPayFrequenciesInOperationWithMaxPeriodRow(vwCompanyPayFrequenciesInOperationWithMaxPeriodRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable cln = ((vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUPayFrequency = base.Columns["lngPKLUPayFrequency"];
                this.columnlngMaxTaxWM = base.Columns["lngMaxTaxWM"];
            }

            private void InitClass() {
                this.columnlngPKLUPayFrequency = new global::System.Data.DataColumn("lngPKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPayFrequency);
                this.columnlngMaxTaxWM = new global::System.Data.DataColumn("lngMaxTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMaxTaxWM);
            }

            public vwCompanyPayFrequenciesInOperationWithMaxPeriodRow NewvwCompanyPayFrequenciesInOperationWithMaxPeriodRow() { return ((vwCompanyPayFrequenciesInOperationWithMaxPeriodRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwCompanyPayFrequenciesInOperationWithMaxPeriodRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwCompanyPayFrequenciesInOperationWithMaxPeriodRow); }
        }

        public partial class vwCompanyPayFrequenciesInOperationWithMaxPeriodRow : global::System.Data.DataRow {
            private vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable tablevwCompanyPayFrequenciesInOperationWithMaxPeriod;

            internal vwCompanyPayFrequenciesInOperationWithMaxPeriodRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod = ((vwCompanyPayFrequenciesInOperationWithMaxPeriodDataTable)(this.Table)); }

            public int lngPKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod.lngPKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayFrequency' in table 'vwCompanyPayFrequenciesInOperationWithMaxPeriod' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod.lngPKLUPayFrequencyColumn] = value; }
            }

            public int lngMaxTaxWM {
                get {
                    try { return ((int)(this[this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod.lngMaxTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMaxTaxWM' in table 'vwCompanyPayFrequenciesInOperationWithMaxPeriod' is DBNull.", e); }
                }
                set { this[this.tablevwCompanyPayFrequenciesInOperationWithMaxPeriod.lngMaxTaxWMColumn] = value; }
            }
        }
    }
}
