// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayAdditionDeduction : global::System.Data.DataSet {
        private tblPayAdditionDeductionDataTable tabletblPayAdditionDeduction;

        public dstPayAdditionDeduction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayAdditionDeductionDataTable tblPayAdditionDeduction { get { return this.tabletblPayAdditionDeduction; } }

        public override global::System.Data.DataSet Clone() {
            dstPayAdditionDeduction cln = ((dstPayAdditionDeduction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayAdditionDeduction = ((tblPayAdditionDeductionDataTable)(base.Tables["tblPayAdditionDeduction"]));
            if ((this.tabletblPayAdditionDeduction != null)) {
                this.tabletblPayAdditionDeduction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayAdditionDeduction";
            this.tabletblPayAdditionDeduction = new tblPayAdditionDeductionDataTable();
            base.Tables.Add(this.tabletblPayAdditionDeduction);
        }

        public partial class tblPayAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblPayAdditionDeductionRow> {
            private global::System.Data.DataColumn columnlngPKPayAdditionDeduction;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngFKAdditionDeduction;
            private global::System.Data.DataColumn columnblnHours;
            private global::System.Data.DataColumn columndblNumberOfHours;
            private global::System.Data.DataColumn columndblRate;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columndblGrossedUpAmount;
            private global::System.Data.DataColumn columndblBFLoanAmount;
            private global::System.Data.DataColumn columndblBFLoanDeduction;
            private global::System.Data.DataColumn columnlngFKLUPaymentMethod;
            private global::System.Data.DataColumn columnlngFKBankAccount;
            private global::System.Data.DataColumn columnblnInvoice;
            private global::System.Data.DataColumn columnblnCISDedn;
            private global::System.Data.DataColumn columnlngFKCustomer;
            private global::System.Data.DataColumn columnlngFKBillingRate;
            private global::System.Data.DataColumn columnstrPayandBillRef;
            private global::System.Data.DataColumn columnblnUmbrellaExp;
            private global::System.Data.DataColumn columnlngInvoiceNumber;
            private global::System.Data.DataColumn columnstrVarName;
            private global::System.Data.DataColumn columnlngFKGeneralLedger;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columnblnSalaryExchange;
            private global::System.Data.DataColumn columndblOriginalRateForVar;

            public tblPayAdditionDeductionDataTable() {
                this.TableName = "tblPayAdditionDeduction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayAdditionDeductionColumn { get { return this.columnlngPKPayAdditionDeduction; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngFKAdditionDeductionColumn { get { return this.columnlngFKAdditionDeduction; } }
            public global::System.Data.DataColumn blnHoursColumn { get { return this.columnblnHours; } }
            public global::System.Data.DataColumn dblNumberOfHoursColumn { get { return this.columndblNumberOfHours; } }
            public global::System.Data.DataColumn dblRateColumn { get { return this.columndblRate; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn dblGrossedUpAmountColumn { get { return this.columndblGrossedUpAmount; } }
            public global::System.Data.DataColumn dblBFLoanAmountColumn { get { return this.columndblBFLoanAmount; } }
            public global::System.Data.DataColumn dblBFLoanDeductionColumn { get { return this.columndblBFLoanDeduction; } }
            public global::System.Data.DataColumn lngFKLUPaymentMethodColumn { get { return this.columnlngFKLUPaymentMethod; } }
            public global::System.Data.DataColumn lngFKBankAccountColumn { get { return this.columnlngFKBankAccount; } }
            public global::System.Data.DataColumn blnInvoiceColumn { get { return this.columnblnInvoice; } }
            public global::System.Data.DataColumn blnCISDednColumn { get { return this.columnblnCISDedn; } }
            public global::System.Data.DataColumn lngFKCustomerColumn { get { return this.columnlngFKCustomer; } }
            public global::System.Data.DataColumn lngFKBillingRateColumn { get { return this.columnlngFKBillingRate; } }
            public global::System.Data.DataColumn strPayandBillRefColumn { get { return this.columnstrPayandBillRef; } }
            public global::System.Data.DataColumn blnUmbrellaExpColumn { get { return this.columnblnUmbrellaExp; } }
            public global::System.Data.DataColumn lngInvoiceNumberColumn { get { return this.columnlngInvoiceNumber; } }
            public global::System.Data.DataColumn strVarNameColumn { get { return this.columnstrVarName; } }
            public global::System.Data.DataColumn lngFKGeneralLedgerColumn { get { return this.columnlngFKGeneralLedger; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn blnSalaryExchangeColumn { get { return this.columnblnSalaryExchange; } }
            public global::System.Data.DataColumn dblOriginalRateForVarColumn { get { return this.columndblOriginalRateForVar; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayAdditionDeductionRow this[int index] { get { return ((tblPayAdditionDeductionRow)(this.Rows[index])); } }

            public void AddtblPayAdditionDeductionRow(tblPayAdditionDeductionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayAdditionDeductionDataTable cln = ((tblPayAdditionDeductionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayAdditionDeductionDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayAdditionDeduction = base.Columns["lngPKPayAdditionDeduction"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngFKAdditionDeduction = base.Columns["lngFKAdditionDeduction"];
                this.columnblnHours = base.Columns["blnHours"];
                this.columndblNumberOfHours = base.Columns["dblNumberOfHours"];
                this.columndblRate = base.Columns["dblRate"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columndblGrossedUpAmount = base.Columns["dblGrossedUpAmount"];
                this.columndblBFLoanAmount = base.Columns["dblBFLoanAmount"];
                this.columndblBFLoanDeduction = base.Columns["dblBFLoanDeduction"];
                this.columnlngFKLUPaymentMethod = base.Columns["lngFKLUPaymentMethod"];
                this.columnlngFKBankAccount = base.Columns["lngFKBankAccount"];
                this.columnblnInvoice = base.Columns["blnInvoice"];
                this.columnblnCISDedn = base.Columns["blnCISDedn"];
                this.columnlngFKCustomer = base.Columns["lngFKCustomer"];
                this.columnlngFKBillingRate = base.Columns["lngFKBillingRate"];
                this.columnstrPayandBillRef = base.Columns["strPayandBillRef"];
                this.columnblnUmbrellaExp = base.Columns["blnUmbrellaExp"];
                this.columnlngInvoiceNumber = base.Columns["lngInvoiceNumber"];
                this.columnstrVarName = base.Columns["strVarName"];
                this.columnlngFKGeneralLedger = base.Columns["lngFKGeneralLedger"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnblnSalaryExchange = base.Columns["blnSalaryExchange"];
                this.columndblOriginalRateForVar = base.Columns["dblOriginalRateForVar"];
            }

            private void InitClass() {
                this.columnlngPKPayAdditionDeduction = new global::System.Data.DataColumn("lngPKPayAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayAdditionDeduction);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngFKAdditionDeduction = new global::System.Data.DataColumn("lngFKAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAdditionDeduction);
                this.columnblnHours = new global::System.Data.DataColumn("blnHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHours);
                this.columndblNumberOfHours = new global::System.Data.DataColumn("dblNumberOfHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNumberOfHours);
                this.columndblRate = new global::System.Data.DataColumn("dblRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columndblGrossedUpAmount = new global::System.Data.DataColumn("dblGrossedUpAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblGrossedUpAmount);
                this.columndblBFLoanAmount = new global::System.Data.DataColumn("dblBFLoanAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanAmount);
                this.columndblBFLoanDeduction = new global::System.Data.DataColumn("dblBFLoanDeduction", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanDeduction);
                this.columnlngFKLUPaymentMethod = new global::System.Data.DataColumn("lngFKLUPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPaymentMethod);
                this.columnlngFKBankAccount = new global::System.Data.DataColumn("lngFKBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBankAccount);
                this.columnblnInvoice = new global::System.Data.DataColumn("blnInvoice", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnInvoice);
                this.columnblnCISDedn = new global::System.Data.DataColumn("blnCISDedn", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCISDedn);
                this.columnlngFKCustomer = new global::System.Data.DataColumn("lngFKCustomer", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCustomer);
                this.columnlngFKBillingRate = new global::System.Data.DataColumn("lngFKBillingRate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBillingRate);
                this.columnstrPayandBillRef = new global::System.Data.DataColumn("strPayandBillRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayandBillRef);
                this.columnblnUmbrellaExp = new global::System.Data.DataColumn("blnUmbrellaExp", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUmbrellaExp);
                this.columnlngInvoiceNumber = new global::System.Data.DataColumn("lngInvoiceNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngInvoiceNumber);
                this.columnstrVarName = new global::System.Data.DataColumn("strVarName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVarName);
                this.columnlngFKGeneralLedger = new global::System.Data.DataColumn("lngFKGeneralLedger", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKGeneralLedger);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
                this.columnblnSalaryExchange = new global::System.Data.DataColumn("blnSalaryExchange", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaryExchange);
                this.columndblOriginalRateForVar = new global::System.Data.DataColumn("dblOriginalRateForVar", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOriginalRateForVar);
            }

            public tblPayAdditionDeductionRow NewtblPayAdditionDeductionRow() { return ((tblPayAdditionDeductionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayAdditionDeductionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayAdditionDeductionRow); }
        }

        public partial class tblPayAdditionDeductionRow : global::System.Data.DataRow {
            private tblPayAdditionDeductionDataTable tabletblPayAdditionDeduction;

            internal tblPayAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayAdditionDeduction = ((tblPayAdditionDeductionDataTable)(this.Table)); }

            public int lngPKPayAdditionDeduction {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngPKPayAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayAdditionDeduction' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngPKPayAdditionDeductionColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngFKPayColumn] = value; }
            }

            public int lngFKAdditionDeduction {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngFKAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAdditionDeduction' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngFKAdditionDeductionColumn] = value; }
            }

            public bool blnHours {
                get {
                    try { return ((bool)(this[this.tabletblPayAdditionDeduction.blnHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHours' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.blnHoursColumn] = value; }
            }

            public double dblNumberOfHours {
                get {
                    try { return ((double)(this[this.tabletblPayAdditionDeduction.dblNumberOfHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNumberOfHours' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.dblNumberOfHoursColumn] = value; }
            }

            public double dblRate {
                get {
                    try { return ((double)(this[this.tabletblPayAdditionDeduction.dblRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.dblRateColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblPayAdditionDeduction.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.dblAmountColumn] = value; }
            }

            public double dblGrossedUpAmount {
                get {
                    try { return ((double)(this[this.tabletblPayAdditionDeduction.dblGrossedUpAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGrossedUpAmount' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.dblGrossedUpAmountColumn] = value; }
            }

            public double dblBFLoanAmount {
                get {
                    try { return ((double)(this[this.tabletblPayAdditionDeduction.dblBFLoanAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanAmount' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.dblBFLoanAmountColumn] = value; }
            }

            public double dblBFLoanDeduction {
                get {
                    try { return ((double)(this[this.tabletblPayAdditionDeduction.dblBFLoanDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanDeduction' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.dblBFLoanDeductionColumn] = value; }
            }

            public int lngFKLUPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngFKLUPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPaymentMethod' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngFKLUPaymentMethodColumn] = value; }
            }

            public int lngFKBankAccount {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngFKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccount' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngFKBankAccountColumn] = value; }
            }

            public bool blnInvoice {
                get {
                    try { return ((bool)(this[this.tabletblPayAdditionDeduction.blnInvoiceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnInvoice' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.blnInvoiceColumn] = value; }
            }

            public bool blnCISDedn {
                get {
                    try { return ((bool)(this[this.tabletblPayAdditionDeduction.blnCISDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCISDedn' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.blnCISDednColumn] = value; }
            }

            public int lngFKCustomer {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngFKCustomerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCustomer' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngFKCustomerColumn] = value; }
            }

            public int lngFKBillingRate {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngFKBillingRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBillingRate' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngFKBillingRateColumn] = value; }
            }

            public string strPayandBillRef {
                get {
                    try { return ((string)(this[this.tabletblPayAdditionDeduction.strPayandBillRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayandBillRef' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.strPayandBillRefColumn] = value; }
            }

            public bool blnUmbrellaExp {
                get {
                    try { return ((bool)(this[this.tabletblPayAdditionDeduction.blnUmbrellaExpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUmbrellaExp' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.blnUmbrellaExpColumn] = value; }
            }

            public int lngInvoiceNumber {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngInvoiceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngInvoiceNumber' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngInvoiceNumberColumn] = value; }
            }

            public string strVarName {
                get {
                    try { return ((string)(this[this.tabletblPayAdditionDeduction.strVarNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVarName' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.strVarNameColumn] = value; }
            }

            public int lngFKGeneralLedger {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngFKGeneralLedgerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKGeneralLedger' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngFKGeneralLedgerColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblPayAdditionDeduction.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.lngFKDepartmentColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tabletblPayAdditionDeduction.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.blnSalaryExchangeColumn] = value; }
            }

            public double dblOriginalRateForVar {
                get {
                    try { return ((double)(this[this.tabletblPayAdditionDeduction.dblOriginalRateForVarColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOriginalRateForVar' in table 'tblPayAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblPayAdditionDeduction.dblOriginalRateForVarColumn] = value; }
            }
        }
    }
}
