// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstInvoiceDetail : global::System.Data.DataSet {
        private tblInvoiceDetailDataTable tabletblInvoiceDetail;

        public dstInvoiceDetail() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblInvoiceDetailDataTable tblInvoiceDetail { get { return this.tabletblInvoiceDetail; } }

        public override global::System.Data.DataSet Clone() {
            dstInvoiceDetail cln = ((dstInvoiceDetail)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblInvoiceDetail = ((tblInvoiceDetailDataTable)(base.Tables["tblInvoiceDetail"]));
            if ((this.tabletblInvoiceDetail != null)) {
                this.tabletblInvoiceDetail.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstInvoiceDetail";
            this.tabletblInvoiceDetail = new tblInvoiceDetailDataTable();
            base.Tables.Add(this.tabletblInvoiceDetail);
        }

        public partial class tblInvoiceDetailDataTable : global::System.Data.TypedTableBase<tblInvoiceDetailRow> {
            private global::System.Data.DataColumn columnlngPKInvoiceDetail;
            private global::System.Data.DataColumn columnlngFKInvoice;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKAdditionDeduction;
            private global::System.Data.DataColumn columnlngFKBillingRate;
            private global::System.Data.DataColumn columnlngFKPayAdditionDeduction;
            private global::System.Data.DataColumn columnlngPayPeriod;

            public tblInvoiceDetailDataTable() {
                this.TableName = "tblInvoiceDetail";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKInvoiceDetailColumn { get { return this.columnlngPKInvoiceDetail; } }
            public global::System.Data.DataColumn lngFKInvoiceColumn { get { return this.columnlngFKInvoice; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKAdditionDeductionColumn { get { return this.columnlngFKAdditionDeduction; } }
            public global::System.Data.DataColumn lngFKBillingRateColumn { get { return this.columnlngFKBillingRate; } }
            public global::System.Data.DataColumn lngFKPayAdditionDeductionColumn { get { return this.columnlngFKPayAdditionDeduction; } }
            public global::System.Data.DataColumn lngPayPeriodColumn { get { return this.columnlngPayPeriod; } }

            public int Count { get { return this.Rows.Count; } }

            public tblInvoiceDetailRow this[int index] { get { return ((tblInvoiceDetailRow)(this.Rows[index])); } }

            public void AddtblInvoiceDetailRow(tblInvoiceDetailRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblInvoiceDetailDataTable cln = ((tblInvoiceDetailDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblInvoiceDetailDataTable(); }

            internal void InitVars() {
                this.columnlngPKInvoiceDetail = base.Columns["lngPKInvoiceDetail"];
                this.columnlngFKInvoice = base.Columns["lngFKInvoice"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKAdditionDeduction = base.Columns["lngFKAdditionDeduction"];
                this.columnlngFKBillingRate = base.Columns["lngFKBillingRate"];
                this.columnlngFKPayAdditionDeduction = base.Columns["lngFKPayAdditionDeduction"];
                this.columnlngPayPeriod = base.Columns["lngPayPeriod"];
            }

            private void InitClass() {
                this.columnlngPKInvoiceDetail = new global::System.Data.DataColumn("lngPKInvoiceDetail", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKInvoiceDetail);
                this.columnlngFKInvoice = new global::System.Data.DataColumn("lngFKInvoice", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKInvoice);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKAdditionDeduction = new global::System.Data.DataColumn("lngFKAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAdditionDeduction);
                this.columnlngFKBillingRate = new global::System.Data.DataColumn("lngFKBillingRate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBillingRate);
                this.columnlngFKPayAdditionDeduction = new global::System.Data.DataColumn("lngFKPayAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPayAdditionDeduction);
                this.columnlngPayPeriod = new global::System.Data.DataColumn("lngPayPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayPeriod);
            }

            public tblInvoiceDetailRow NewtblInvoiceDetailRow() { return ((tblInvoiceDetailRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblInvoiceDetailRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblInvoiceDetailRow); }
        }

        public partial class tblInvoiceDetailRow : global::System.Data.DataRow {
            private tblInvoiceDetailDataTable tabletblInvoiceDetail;

            internal tblInvoiceDetailRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblInvoiceDetail = ((tblInvoiceDetailDataTable)(this.Table)); }

            public int lngPKInvoiceDetail {
                get {
                    try { return ((int)(this[this.tabletblInvoiceDetail.lngPKInvoiceDetailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKInvoiceDetail' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.lngPKInvoiceDetailColumn] = value; }
            }

            public int lngFKInvoice {
                get {
                    try { return ((int)(this[this.tabletblInvoiceDetail.lngFKInvoiceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKInvoice' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.lngFKInvoiceColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblInvoiceDetail.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.strDescriptionColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblInvoiceDetail.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.dblAmountColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblInvoiceDetail.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.lngFKEmployeeColumn] = value; }
            }

            public int lngFKAdditionDeduction {
                get {
                    try { return ((int)(this[this.tabletblInvoiceDetail.lngFKAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAdditionDeduction' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.lngFKAdditionDeductionColumn] = value; }
            }

            public int lngFKBillingRate {
                get {
                    try { return ((int)(this[this.tabletblInvoiceDetail.lngFKBillingRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBillingRate' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.lngFKBillingRateColumn] = value; }
            }

            public int lngFKPayAdditionDeduction {
                get {
                    try { return ((int)(this[this.tabletblInvoiceDetail.lngFKPayAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayAdditionDeduction' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.lngFKPayAdditionDeductionColumn] = value; }
            }

            public int lngPayPeriod {
                get {
                    try { return ((int)(this[this.tabletblInvoiceDetail.lngPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayPeriod' in table 'tblInvoiceDetail' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceDetail.lngPayPeriodColumn] = value; }
            }
        }
    }
}
