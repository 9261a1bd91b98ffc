// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxInvoiceDistribution : global::System.Data.DataSet {
        private vwInvoiceDistributionDataTable tablevwInvoiceDistribution;

        public dstxInvoiceDistribution() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwInvoiceDistributionDataTable vwInvoiceDistribution { get { return this.tablevwInvoiceDistribution; } }

        public override global::System.Data.DataSet Clone() {
            dstxInvoiceDistribution cln = ((dstxInvoiceDistribution)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwInvoiceDistribution = ((vwInvoiceDistributionDataTable)(base.Tables["vwInvoiceDistribution"]));
            if ((this.tablevwInvoiceDistribution != null)) {
                this.tablevwInvoiceDistribution.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxInvoiceDistribution";
            this.tablevwInvoiceDistribution = new vwInvoiceDistributionDataTable();
            base.Tables.Add(this.tablevwInvoiceDistribution);
        }

        public partial class vwInvoiceDistributionDataTable : global::System.Data.TypedTableBase<vwInvoiceDistributionRow> {
            private global::System.Data.DataColumn columnstrAccountingReference;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrInvoice;
            private global::System.Data.DataColumn columndblTotalGross;
            private global::System.Data.DataColumn columndblDiscountAmount;
            private global::System.Data.DataColumn columndblVATRate;
            private global::System.Data.DataColumn columndblVAT;
            private global::System.Data.DataColumn columndblTotalNet;
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnlngPKInvoice;

            public vwInvoiceDistributionDataTable() {
                this.TableName = "vwInvoiceDistribution";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strAccountingReferenceColumn { get { return this.columnstrAccountingReference; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strInvoiceColumn { get { return this.columnstrInvoice; } }
            public global::System.Data.DataColumn dblTotalGrossColumn { get { return this.columndblTotalGross; } }
            public global::System.Data.DataColumn dblDiscountAmountColumn { get { return this.columndblDiscountAmount; } }
            public global::System.Data.DataColumn dblVATRateColumn { get { return this.columndblVATRate; } }
            public global::System.Data.DataColumn dblVATColumn { get { return this.columndblVAT; } }
            public global::System.Data.DataColumn dblTotalNetColumn { get { return this.columndblTotalNet; } }
            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn lngPKInvoiceColumn { get { return this.columnlngPKInvoice; } }

            public int Count { get { return this.Rows.Count; } }

            public vwInvoiceDistributionRow this[int index] { get { return ((vwInvoiceDistributionRow)(this.Rows[index])); } }

            public void AddvwInvoiceDistributionRow(vwInvoiceDistributionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwInvoiceDistributionDataTable cln = ((vwInvoiceDistributionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwInvoiceDistributionDataTable(); }

            internal void InitVars() {
                this.columnstrAccountingReference = base.Columns["strAccountingReference"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrInvoice = base.Columns["strInvoice"];
                this.columndblTotalGross = base.Columns["dblTotalGross"];
                this.columndblDiscountAmount = base.Columns["dblDiscountAmount"];
                this.columndblVATRate = base.Columns["dblVATRate"];
                this.columndblVAT = base.Columns["dblVAT"];
                this.columndblTotalNet = base.Columns["dblTotalNet"];
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnlngPKInvoice = base.Columns["lngPKInvoice"];
            }

            private void InitClass() {
                this.columnstrAccountingReference = new global::System.Data.DataColumn("strAccountingReference", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountingReference);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrInvoice = new global::System.Data.DataColumn("strInvoice", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoice);
                this.columndblTotalGross = new global::System.Data.DataColumn("dblTotalGross", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalGross);
                this.columndblDiscountAmount = new global::System.Data.DataColumn("dblDiscountAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblDiscountAmount);
                this.columndblVATRate = new global::System.Data.DataColumn("dblVATRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblVATRate);
                this.columndblVAT = new global::System.Data.DataColumn("dblVAT", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblVAT);
                this.columndblTotalNet = new global::System.Data.DataColumn("dblTotalNet", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalNet);
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnlngPKInvoice = new global::System.Data.DataColumn("lngPKInvoice", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKInvoice);
            }

            public vwInvoiceDistributionRow NewvwInvoiceDistributionRow() { return ((vwInvoiceDistributionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwInvoiceDistributionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwInvoiceDistributionRow); }
        }

        public partial class vwInvoiceDistributionRow : global::System.Data.DataRow {
            private vwInvoiceDistributionDataTable tablevwInvoiceDistribution;

            internal vwInvoiceDistributionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwInvoiceDistribution = ((vwInvoiceDistributionDataTable)(this.Table)); }

            public string strAccountingReference {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDistribution.strAccountingReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountingReference' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.strAccountingReferenceColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDistribution.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.strCompanyNameColumn] = value; }
            }

            public string strInvoice {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDistribution.strInvoiceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoice' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.strInvoiceColumn] = value; }
            }

            public double dblTotalGross {
                get {
                    try { return ((double)(this[this.tablevwInvoiceDistribution.dblTotalGrossColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalGross' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.dblTotalGrossColumn] = value; }
            }

            public double dblDiscountAmount {
                get {
                    try { return ((double)(this[this.tablevwInvoiceDistribution.dblDiscountAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDiscountAmount' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.dblDiscountAmountColumn] = value; }
            }

            public double dblVATRate {
                get {
                    try { return ((double)(this[this.tablevwInvoiceDistribution.dblVATRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblVATRate' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.dblVATRateColumn] = value; }
            }

            public double dblVAT {
                get {
                    try { return ((double)(this[this.tablevwInvoiceDistribution.dblVATColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblVAT' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.dblVATColumn] = value; }
            }

            public double dblTotalNet {
                get {
                    try { return ((double)(this[this.tablevwInvoiceDistribution.dblTotalNetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalNet' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.dblTotalNetColumn] = value; }
            }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tablevwInvoiceDistribution.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.lngenmStatusColumn] = value; }
            }

            public int lngPKInvoice {
                get {
                    try { return ((int)(this[this.tablevwInvoiceDistribution.lngPKInvoiceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKInvoice' in table 'vwInvoiceDistribution' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDistribution.lngPKInvoiceColumn] = value; }
            }
        }
    }
}
