// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxInvoiceDashboard : global::System.Data.DataSet {
        private vwInvoiceDashboardDataTable tablevwInvoiceDashboard;

        public dstxInvoiceDashboard() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwInvoiceDashboardDataTable vwInvoiceDashboard { get { return this.tablevwInvoiceDashboard; } }

        public override global::System.Data.DataSet Clone() {
            dstxInvoiceDashboard cln = ((dstxInvoiceDashboard)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwInvoiceDashboard = ((vwInvoiceDashboardDataTable)(base.Tables["vwInvoiceDashboard"]));
            if ((this.tablevwInvoiceDashboard != null)) {
                this.tablevwInvoiceDashboard.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxInvoiceDashboard";
            this.tablevwInvoiceDashboard = new vwInvoiceDashboardDataTable();
            base.Tables.Add(this.tablevwInvoiceDashboard);
        }

        public partial class vwInvoiceDashboardDataTable : global::System.Data.TypedTableBase<vwInvoiceDashboardRow> {
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnlngPKInvoice;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnlngFKSection;
            private global::System.Data.DataColumn columnstrClientNumber;
            private global::System.Data.DataColumn columndtmInvoiceDate;
            private global::System.Data.DataColumn columnstrInvoiceNumber;
            private global::System.Data.DataColumn columndblTotalNet;
            private global::System.Data.DataColumn columndtmPaymentDueDate;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrInvoiceDate;
            private global::System.Data.DataColumn columnstrTotalGross;
            private global::System.Data.DataColumn columnstrDiscountAmount;
            private global::System.Data.DataColumn columnstrGrossLessDiscount;
            private global::System.Data.DataColumn columnstrVAT;
            private global::System.Data.DataColumn columnstrTotalNet;

            public vwInvoiceDashboardDataTable() {
                this.TableName = "vwInvoiceDashboard";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn lngPKInvoiceColumn { get { return this.columnlngPKInvoice; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn dtmInvoiceDateColumn { get { return this.columndtmInvoiceDate; } }
            public global::System.Data.DataColumn strInvoiceNumberColumn { get { return this.columnstrInvoiceNumber; } }
            public global::System.Data.DataColumn dblTotalNetColumn { get { return this.columndblTotalNet; } }
            public global::System.Data.DataColumn dtmPaymentDueDateColumn { get { return this.columndtmPaymentDueDate; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strInvoiceDateColumn { get { return this.columnstrInvoiceDate; } }
            public global::System.Data.DataColumn strTotalGrossColumn { get { return this.columnstrTotalGross; } }
            public global::System.Data.DataColumn strDiscountAmountColumn { get { return this.columnstrDiscountAmount; } }
            public global::System.Data.DataColumn strGrossLessDiscountColumn { get { return this.columnstrGrossLessDiscount; } }
            public global::System.Data.DataColumn strVATColumn { get { return this.columnstrVAT; } }
            public global::System.Data.DataColumn strTotalNetColumn { get { return this.columnstrTotalNet; } }

            public int Count { get { return this.Rows.Count; } }

            public vwInvoiceDashboardRow this[int index] { get { return ((vwInvoiceDashboardRow)(this.Rows[index])); } }

            public void AddvwInvoiceDashboardRow(vwInvoiceDashboardRow row) { this.Rows.Add(row); }

            public vwInvoiceDashboardRow FindBylngPKInvoicelngPKCompany(int lngPKInvoice, int lngPKCompany) {
                return ((vwInvoiceDashboardRow)(this.Rows.Find(new object[] { lngPKInvoice, lngPKCompany })));
            }

            public override global::System.Data.DataTable Clone() {
                vwInvoiceDashboardDataTable cln = ((vwInvoiceDashboardDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwInvoiceDashboardDataTable(); }

            internal void InitVars() {
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnlngPKInvoice = base.Columns["lngPKInvoice"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnlngFKSection = base.Columns["lngFKSection"];
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columndtmInvoiceDate = base.Columns["dtmInvoiceDate"];
                this.columnstrInvoiceNumber = base.Columns["strInvoiceNumber"];
                this.columndblTotalNet = base.Columns["dblTotalNet"];
                this.columndtmPaymentDueDate = base.Columns["dtmPaymentDueDate"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrInvoiceDate = base.Columns["strInvoiceDate"];
                this.columnstrTotalGross = base.Columns["strTotalGross"];
                this.columnstrDiscountAmount = base.Columns["strDiscountAmount"];
                this.columnstrGrossLessDiscount = base.Columns["strGrossLessDiscount"];
                this.columnstrVAT = base.Columns["strVAT"];
                this.columnstrTotalNet = base.Columns["strTotalNet"];
            }

            private void InitClass() {
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnlngPKInvoice = new global::System.Data.DataColumn("lngPKInvoice", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKInvoice);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columndtmInvoiceDate = new global::System.Data.DataColumn("dtmInvoiceDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmInvoiceDate);
                this.columnstrInvoiceNumber = new global::System.Data.DataColumn("strInvoiceNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceNumber);
                this.columndblTotalNet = new global::System.Data.DataColumn("dblTotalNet", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalNet);
                this.columndtmPaymentDueDate = new global::System.Data.DataColumn("dtmPaymentDueDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPaymentDueDate);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrInvoiceDate = new global::System.Data.DataColumn("strInvoiceDate", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceDate);
                this.columnstrTotalGross = new global::System.Data.DataColumn("strTotalGross", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTotalGross);
                this.columnstrDiscountAmount = new global::System.Data.DataColumn("strDiscountAmount", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDiscountAmount);
                this.columnstrGrossLessDiscount = new global::System.Data.DataColumn("strGrossLessDiscount", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGrossLessDiscount);
                this.columnstrVAT = new global::System.Data.DataColumn("strVAT", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVAT);
                this.columnstrTotalNet = new global::System.Data.DataColumn("strTotalNet", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTotalNet);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] { this.columnlngPKInvoice, this.columnlngPKCompany }, true));
            }

            public vwInvoiceDashboardRow NewvwInvoiceDashboardRow() { return ((vwInvoiceDashboardRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwInvoiceDashboardRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwInvoiceDashboardRow); }
        }

        public partial class vwInvoiceDashboardRow : global::System.Data.DataRow {
            private vwInvoiceDashboardDataTable tablevwInvoiceDashboard;

            internal vwInvoiceDashboardRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwInvoiceDashboard = ((vwInvoiceDashboardDataTable)(this.Table)); }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tablevwInvoiceDashboard.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.lngenmStatusColumn] = value; }
            }

            public int lngPKInvoice {
                get {
                    try { return ((int)(this[this.tablevwInvoiceDashboard.lngPKInvoiceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKInvoice' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.lngPKInvoiceColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwInvoiceDashboard.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.lngPKCompanyColumn] = value; }
            }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tablevwInvoiceDashboard.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.lngFKSectionColumn] = value; }
            }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strClientNumberColumn] = value; }
            }

            public global::System.DateTime dtmInvoiceDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwInvoiceDashboard.dtmInvoiceDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmInvoiceDate' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.dtmInvoiceDateColumn] = value; }
            }

            public string strInvoiceNumber {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strInvoiceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceNumber' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strInvoiceNumberColumn] = value; }
            }

            public double dblTotalNet {
                get {
                    try { return ((double)(this[this.tablevwInvoiceDashboard.dblTotalNetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalNet' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.dblTotalNetColumn] = value; }
            }

            public global::System.DateTime dtmPaymentDueDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwInvoiceDashboard.dtmPaymentDueDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPaymentDueDate' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.dtmPaymentDueDateColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strCompanyNameColumn] = value; }
            }

            public string strInvoiceDate {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strInvoiceDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceDate' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strInvoiceDateColumn] = value; }
            }

            public string strTotalGross {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strTotalGrossColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTotalGross' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strTotalGrossColumn] = value; }
            }

            public string strDiscountAmount {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strDiscountAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDiscountAmount' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strDiscountAmountColumn] = value; }
            }

            public string strGrossLessDiscount {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strGrossLessDiscountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGrossLessDiscount' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strGrossLessDiscountColumn] = value; }
            }

            public string strVAT {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strVATColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVAT' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strVATColumn] = value; }
            }

            public string strTotalNet {
                get {
                    try { return ((string)(this[this.tablevwInvoiceDashboard.strTotalNetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTotalNet' in table 'vwInvoiceDashboard' is DBNull.", e); }
                }
                set { this[this.tablevwInvoiceDashboard.strTotalNetColumn] = value; }
            }
        }
    }
}
