// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstInvoice : global::System.Data.DataSet {
        private tblInvoiceDataTable tabletblInvoice;

        public dstInvoice() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblInvoiceDataTable tblInvoice { get { return this.tabletblInvoice; } }

        public override global::System.Data.DataSet Clone() {
            dstInvoice cln = ((dstInvoice)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblInvoice = ((tblInvoiceDataTable)(base.Tables["tblInvoice"]));
            if ((this.tabletblInvoice != null)) {
                this.tabletblInvoice.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstInvoice";
            this.tabletblInvoice = new tblInvoiceDataTable();
            base.Tables.Add(this.tabletblInvoice);
        }

        public partial class tblInvoiceDataTable : global::System.Data.TypedTableBase<tblInvoiceRow> {
            private global::System.Data.DataColumn columnlngPKInvoice;
            private global::System.Data.DataColumn columnstrInvoiceNumber;
            private global::System.Data.DataColumn columndblVATRate;
            private global::System.Data.DataColumn columndblVAT;
            private global::System.Data.DataColumn columndblDiscountAmount;
            private global::System.Data.DataColumn columndblTotalGross;
            private global::System.Data.DataColumn columndblTotalNet;
            private global::System.Data.DataColumn columndtmInvoiceDate;
            private global::System.Data.DataColumn columndtmPaymentDueDate;
            private global::System.Data.DataColumn columndtmDateSent;
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnlngenmSendMethod;
            private global::System.Data.DataColumn columnlngenmInvoiceType;
            private global::System.Data.DataColumn columnstrInvoiceMessage;
            private global::System.Data.DataColumn columnstrCreditedInvoiceNumber;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrInvoicePrefix;
            private global::System.Data.DataColumn columnstrInvoiceSuffix;
            private global::System.Data.DataColumn columnlngFKUserApproved;
            private global::System.Data.DataColumn columnlngFKUserSent;
            private global::System.Data.DataColumn columnlngFKUserCancelled;
            private global::System.Data.DataColumn columndtmApproved;
            private global::System.Data.DataColumn columndtmSent;
            private global::System.Data.DataColumn columndtmPaid;
            private global::System.Data.DataColumn columndtmCancelled;
            private global::System.Data.DataColumn columnlngFKUserPaid;
            private global::System.Data.DataColumn columndtmDateCreated;

            public tblInvoiceDataTable() {
                this.TableName = "tblInvoice";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKInvoiceColumn { get { return this.columnlngPKInvoice; } }
            public global::System.Data.DataColumn strInvoiceNumberColumn { get { return this.columnstrInvoiceNumber; } }
            public global::System.Data.DataColumn dblVATRateColumn { get { return this.columndblVATRate; } }
            public global::System.Data.DataColumn dblVATColumn { get { return this.columndblVAT; } }
            public global::System.Data.DataColumn dblDiscountAmountColumn { get { return this.columndblDiscountAmount; } }
            public global::System.Data.DataColumn dblTotalGrossColumn { get { return this.columndblTotalGross; } }
            public global::System.Data.DataColumn dblTotalNetColumn { get { return this.columndblTotalNet; } }
            public global::System.Data.DataColumn dtmInvoiceDateColumn { get { return this.columndtmInvoiceDate; } }
            public global::System.Data.DataColumn dtmPaymentDueDateColumn { get { return this.columndtmPaymentDueDate; } }
            public global::System.Data.DataColumn dtmDateSentColumn { get { return this.columndtmDateSent; } }
            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn lngenmSendMethodColumn { get { return this.columnlngenmSendMethod; } }
            public global::System.Data.DataColumn lngenmInvoiceTypeColumn { get { return this.columnlngenmInvoiceType; } }
            public global::System.Data.DataColumn strInvoiceMessageColumn { get { return this.columnstrInvoiceMessage; } }
            public global::System.Data.DataColumn strCreditedInvoiceNumberColumn { get { return this.columnstrCreditedInvoiceNumber; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strInvoicePrefixColumn { get { return this.columnstrInvoicePrefix; } }
            public global::System.Data.DataColumn strInvoiceSuffixColumn { get { return this.columnstrInvoiceSuffix; } }
            public global::System.Data.DataColumn lngFKUserApprovedColumn { get { return this.columnlngFKUserApproved; } }
            public global::System.Data.DataColumn lngFKUserSentColumn { get { return this.columnlngFKUserSent; } }
            public global::System.Data.DataColumn lngFKUserCancelledColumn { get { return this.columnlngFKUserCancelled; } }
            public global::System.Data.DataColumn dtmApprovedColumn { get { return this.columndtmApproved; } }
            public global::System.Data.DataColumn dtmSentColumn { get { return this.columndtmSent; } }
            public global::System.Data.DataColumn dtmPaidColumn { get { return this.columndtmPaid; } }
            public global::System.Data.DataColumn dtmCancelledColumn { get { return this.columndtmCancelled; } }
            public global::System.Data.DataColumn lngFKUserPaidColumn { get { return this.columnlngFKUserPaid; } }
            public global::System.Data.DataColumn dtmDateCreatedColumn { get { return this.columndtmDateCreated; } }

            public int Count { get { return this.Rows.Count; } }

            public tblInvoiceRow this[int index] { get { return ((tblInvoiceRow)(this.Rows[index])); } }

            public void AddtblInvoiceRow(tblInvoiceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblInvoiceDataTable cln = ((tblInvoiceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblInvoiceDataTable(); }

            internal void InitVars() {
                this.columnlngPKInvoice = base.Columns["lngPKInvoice"];
                this.columnstrInvoiceNumber = base.Columns["strInvoiceNumber"];
                this.columndblVATRate = base.Columns["dblVATRate"];
                this.columndblVAT = base.Columns["dblVAT"];
                this.columndblDiscountAmount = base.Columns["dblDiscountAmount"];
                this.columndblTotalGross = base.Columns["dblTotalGross"];
                this.columndblTotalNet = base.Columns["dblTotalNet"];
                this.columndtmInvoiceDate = base.Columns["dtmInvoiceDate"];
                this.columndtmPaymentDueDate = base.Columns["dtmPaymentDueDate"];
                this.columndtmDateSent = base.Columns["dtmDateSent"];
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnlngenmSendMethod = base.Columns["lngenmSendMethod"];
                this.columnlngenmInvoiceType = base.Columns["lngenmInvoiceType"];
                this.columnstrInvoiceMessage = base.Columns["strInvoiceMessage"];
                this.columnstrCreditedInvoiceNumber = base.Columns["strCreditedInvoiceNumber"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrInvoicePrefix = base.Columns["strInvoicePrefix"];
                this.columnstrInvoiceSuffix = base.Columns["strInvoiceSuffix"];
                this.columnlngFKUserApproved = base.Columns["lngFKUserApproved"];
                this.columnlngFKUserSent = base.Columns["lngFKUserSent"];
                this.columnlngFKUserCancelled = base.Columns["lngFKUserCancelled"];
                this.columndtmApproved = base.Columns["dtmApproved"];
                this.columndtmSent = base.Columns["dtmSent"];
                this.columndtmPaid = base.Columns["dtmPaid"];
                this.columndtmCancelled = base.Columns["dtmCancelled"];
                this.columnlngFKUserPaid = base.Columns["lngFKUserPaid"];
                this.columndtmDateCreated = base.Columns["dtmDateCreated"];
            }

            private void InitClass() {
                this.columnlngPKInvoice = new global::System.Data.DataColumn("lngPKInvoice", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKInvoice);
                this.columnstrInvoiceNumber = new global::System.Data.DataColumn("strInvoiceNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceNumber);
                this.columndblVATRate = new global::System.Data.DataColumn("dblVATRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblVATRate);
                this.columndblVAT = new global::System.Data.DataColumn("dblVAT", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblVAT);
                this.columndblDiscountAmount = new global::System.Data.DataColumn("dblDiscountAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblDiscountAmount);
                this.columndblTotalGross = new global::System.Data.DataColumn("dblTotalGross", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalGross);
                this.columndblTotalNet = new global::System.Data.DataColumn("dblTotalNet", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalNet);
                this.columndtmInvoiceDate = new global::System.Data.DataColumn("dtmInvoiceDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmInvoiceDate);
                this.columndtmPaymentDueDate = new global::System.Data.DataColumn("dtmPaymentDueDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPaymentDueDate);
                this.columndtmDateSent = new global::System.Data.DataColumn("dtmDateSent", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateSent);
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnlngenmSendMethod = new global::System.Data.DataColumn("lngenmSendMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmSendMethod);
                this.columnlngenmInvoiceType = new global::System.Data.DataColumn("lngenmInvoiceType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmInvoiceType);
                this.columnstrInvoiceMessage = new global::System.Data.DataColumn("strInvoiceMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceMessage);
                this.columnstrCreditedInvoiceNumber = new global::System.Data.DataColumn("strCreditedInvoiceNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCreditedInvoiceNumber);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrInvoicePrefix = new global::System.Data.DataColumn("strInvoicePrefix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoicePrefix);
                this.columnstrInvoiceSuffix = new global::System.Data.DataColumn("strInvoiceSuffix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInvoiceSuffix);
                this.columnlngFKUserApproved = new global::System.Data.DataColumn("lngFKUserApproved", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUserApproved);
                this.columnlngFKUserSent = new global::System.Data.DataColumn("lngFKUserSent", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUserSent);
                this.columnlngFKUserCancelled = new global::System.Data.DataColumn("lngFKUserCancelled", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUserCancelled);
                this.columndtmApproved = new global::System.Data.DataColumn("dtmApproved", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmApproved);
                this.columndtmSent = new global::System.Data.DataColumn("dtmSent", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSent);
                this.columndtmPaid = new global::System.Data.DataColumn("dtmPaid", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPaid);
                this.columndtmCancelled = new global::System.Data.DataColumn("dtmCancelled", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCancelled);
                this.columnlngFKUserPaid = new global::System.Data.DataColumn("lngFKUserPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUserPaid);
                this.columndtmDateCreated = new global::System.Data.DataColumn("dtmDateCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateCreated);
            }

            public tblInvoiceRow NewtblInvoiceRow() { return ((tblInvoiceRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblInvoiceRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblInvoiceRow); }
        }

        public partial class tblInvoiceRow : global::System.Data.DataRow {
            private tblInvoiceDataTable tabletblInvoice;

            internal tblInvoiceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblInvoice = ((tblInvoiceDataTable)(this.Table)); }

            public int lngPKInvoice {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngPKInvoiceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKInvoice' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngPKInvoiceColumn] = value; }
            }

            public string strInvoiceNumber {
                get {
                    try { return ((string)(this[this.tabletblInvoice.strInvoiceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceNumber' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.strInvoiceNumberColumn] = value; }
            }

            public double dblVATRate {
                get {
                    try { return ((double)(this[this.tabletblInvoice.dblVATRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblVATRate' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dblVATRateColumn] = value; }
            }

            public double dblVAT {
                get {
                    try { return ((double)(this[this.tabletblInvoice.dblVATColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblVAT' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dblVATColumn] = value; }
            }

            public double dblDiscountAmount {
                get {
                    try { return ((double)(this[this.tabletblInvoice.dblDiscountAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDiscountAmount' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dblDiscountAmountColumn] = value; }
            }

            public double dblTotalGross {
                get {
                    try { return ((double)(this[this.tabletblInvoice.dblTotalGrossColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalGross' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dblTotalGrossColumn] = value; }
            }

            public double dblTotalNet {
                get {
                    try { return ((double)(this[this.tabletblInvoice.dblTotalNetColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalNet' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dblTotalNetColumn] = value; }
            }

            public global::System.DateTime dtmInvoiceDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblInvoice.dtmInvoiceDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmInvoiceDate' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dtmInvoiceDateColumn] = value; }
            }

            public global::System.DateTime dtmPaymentDueDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblInvoice.dtmPaymentDueDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPaymentDueDate' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dtmPaymentDueDateColumn] = value; }
            }

            public global::System.DateTime dtmDateSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblInvoice.dtmDateSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateSent' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dtmDateSentColumn] = value; }
            }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngenmStatusColumn] = value; }
            }

            public int lngenmSendMethod {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngenmSendMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmSendMethod' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngenmSendMethodColumn] = value; }
            }

            public int lngenmInvoiceType {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngenmInvoiceTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmInvoiceType' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngenmInvoiceTypeColumn] = value; }
            }

            public string strInvoiceMessage {
                get {
                    try { return ((string)(this[this.tabletblInvoice.strInvoiceMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceMessage' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.strInvoiceMessageColumn] = value; }
            }

            public string strCreditedInvoiceNumber {
                get {
                    try { return ((string)(this[this.tabletblInvoice.strCreditedInvoiceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCreditedInvoiceNumber' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.strCreditedInvoiceNumberColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngFKCompanyColumn] = value; }
            }

            public string strInvoicePrefix {
                get {
                    try { return ((string)(this[this.tabletblInvoice.strInvoicePrefixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoicePrefix' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.strInvoicePrefixColumn] = value; }
            }

            public string strInvoiceSuffix {
                get {
                    try { return ((string)(this[this.tabletblInvoice.strInvoiceSuffixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInvoiceSuffix' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.strInvoiceSuffixColumn] = value; }
            }

            public int lngFKUserApproved {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngFKUserApprovedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUserApproved' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngFKUserApprovedColumn] = value; }
            }

            public int lngFKUserSent {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngFKUserSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUserSent' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngFKUserSentColumn] = value; }
            }

            public int lngFKUserCancelled {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngFKUserCancelledColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUserCancelled' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngFKUserCancelledColumn] = value; }
            }

            public global::System.DateTime dtmApproved {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblInvoice.dtmApprovedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmApproved' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dtmApprovedColumn] = value; }
            }

            public global::System.DateTime dtmSent {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblInvoice.dtmSentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSent' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dtmSentColumn] = value; }
            }

            public global::System.DateTime dtmPaid {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblInvoice.dtmPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPaid' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dtmPaidColumn] = value; }
            }

            public global::System.DateTime dtmCancelled {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblInvoice.dtmCancelledColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCancelled' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dtmCancelledColumn] = value; }
            }

            public int lngFKUserPaid {
                get {
                    try { return ((int)(this[this.tabletblInvoice.lngFKUserPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUserPaid' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.lngFKUserPaidColumn] = value; }
            }

            public global::System.DateTime dtmDateCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblInvoice.dtmDateCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateCreated' in table 'tblInvoice' is DBNull.", e); }
                }
                set { this[this.tabletblInvoice.dtmDateCreatedColumn] = value; }
            }
        }
    }
}
