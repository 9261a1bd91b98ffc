// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstBillingRate : global::System.Data.DataSet {
        private tblBillingRateDataTable tabletblBillingRate;

        public dstBillingRate() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblBillingRateDataTable tblBillingRate { get { return this.tabletblBillingRate; } }

        public override global::System.Data.DataSet Clone() {
            dstBillingRate cln = ((dstBillingRate)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblBillingRate = ((tblBillingRateDataTable)(base.Tables["tblBillingRate"]));
            if ((this.tabletblBillingRate != null)) {
                this.tabletblBillingRate.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstBillingRate";
            this.tabletblBillingRate = new tblBillingRateDataTable();
            base.Tables.Add(this.tabletblBillingRate);
        }

        public partial class tblBillingRateDataTable : global::System.Data.TypedTableBase<tblBillingRateRow> {
            private global::System.Data.DataColumn columnlngPKBillingRate;
            private global::System.Data.DataColumn columnlngFKCustomer;
            private global::System.Data.DataColumn columndblRatePerHour;
            private global::System.Data.DataColumn columnstrRateCode;

            public tblBillingRateDataTable() {
                this.TableName = "tblBillingRate";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKBillingRateColumn { get { return this.columnlngPKBillingRate; } }
            public global::System.Data.DataColumn lngFKCustomerColumn { get { return this.columnlngFKCustomer; } }
            public global::System.Data.DataColumn dblRatePerHourColumn { get { return this.columndblRatePerHour; } }
            public global::System.Data.DataColumn strRateCodeColumn { get { return this.columnstrRateCode; } }

            public int Count { get { return this.Rows.Count; } }

            public tblBillingRateRow this[int index] { get { return ((tblBillingRateRow)(this.Rows[index])); } }

            public void AddtblBillingRateRow(tblBillingRateRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblBillingRateDataTable cln = ((tblBillingRateDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblBillingRateDataTable(); }

            internal void InitVars() {
                this.columnlngPKBillingRate = base.Columns["lngPKBillingRate"];
                this.columnlngFKCustomer = base.Columns["lngFKCustomer"];
                this.columndblRatePerHour = base.Columns["dblRatePerHour"];
                this.columnstrRateCode = base.Columns["strRateCode"];
            }

            private void InitClass() {
                this.columnlngPKBillingRate = new global::System.Data.DataColumn("lngPKBillingRate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBillingRate);
                this.columnlngFKCustomer = new global::System.Data.DataColumn("lngFKCustomer", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCustomer);
                this.columndblRatePerHour = new global::System.Data.DataColumn("dblRatePerHour", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRatePerHour);
                this.columnstrRateCode = new global::System.Data.DataColumn("strRateCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRateCode);
            }

            public tblBillingRateRow NewtblBillingRateRow() { return ((tblBillingRateRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblBillingRateRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblBillingRateRow); }
        }

        public partial class tblBillingRateRow : global::System.Data.DataRow {
            private tblBillingRateDataTable tabletblBillingRate;

            internal tblBillingRateRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblBillingRate = ((tblBillingRateDataTable)(this.Table)); }

            public int lngPKBillingRate {
                get {
                    try { return ((int)(this[this.tabletblBillingRate.lngPKBillingRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBillingRate' in table 'tblBillingRate' is DBNull.", e); }
                }
                set { this[this.tabletblBillingRate.lngPKBillingRateColumn] = value; }
            }

            public int lngFKCustomer {
                get {
                    try { return ((int)(this[this.tabletblBillingRate.lngFKCustomerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCustomer' in table 'tblBillingRate' is DBNull.", e); }
                }
                set { this[this.tabletblBillingRate.lngFKCustomerColumn] = value; }
            }

            public double dblRatePerHour {
                get {
                    try { return ((double)(this[this.tabletblBillingRate.dblRatePerHourColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRatePerHour' in table 'tblBillingRate' is DBNull.", e); }
                }
                set { this[this.tabletblBillingRate.dblRatePerHourColumn] = value; }
            }

            public string strRateCode {
                get {
                    try { return ((string)(this[this.tabletblBillingRate.strRateCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRateCode' in table 'tblBillingRate' is DBNull.", e); }
                }
                set { this[this.tabletblBillingRate.strRateCodeColumn] = value; }
            }
        }
    }
}
