// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeAdditionDeduction : global::System.Data.DataSet {
        private tblEmployeeAdditionDeductionDataTable tabletblEmployeeAdditionDeduction;

        public dstEmployeeAdditionDeduction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeAdditionDeductionDataTable tblEmployeeAdditionDeduction { get { return this.tabletblEmployeeAdditionDeduction; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeAdditionDeduction cln = ((dstEmployeeAdditionDeduction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeAdditionDeduction = ((tblEmployeeAdditionDeductionDataTable)(base.Tables["tblEmployeeAdditionDeduction"]));
            if ((this.tabletblEmployeeAdditionDeduction != null)) {
                this.tabletblEmployeeAdditionDeduction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeAdditionDeduction";
            this.tabletblEmployeeAdditionDeduction = new tblEmployeeAdditionDeductionDataTable();
            base.Tables.Add(this.tabletblEmployeeAdditionDeduction);
        }

        public partial class tblEmployeeAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblEmployeeAdditionDeductionRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeAdditionDeduction;
            private global::System.Data.DataColumn columnlngFKAdditionDeduction;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnblnHours;
            private global::System.Data.DataColumn columndblValue;
            private global::System.Data.DataColumn columndblLoanAmount;
            private global::System.Data.DataColumn columndblBFLoanAmount;
            private global::System.Data.DataColumn columndblLoanDeduction;
            private global::System.Data.DataColumn columndblBFLoanDeduction;
            private global::System.Data.DataColumn columndtmRBStartDate;
            private global::System.Data.DataColumn columnlngFKLUPaymentMethod;
            private global::System.Data.DataColumn columnlngFKBankAccount;
            private global::System.Data.DataColumn columnblnCISDedn;
            private global::System.Data.DataColumn columnlngFKCustomer;
            private global::System.Data.DataColumn columnlngFKBillingRate;
            private global::System.Data.DataColumn columnstrPayandBillRef;
            private global::System.Data.DataColumn columnblnUmbrellaExp;
            private global::System.Data.DataColumn columndblRate;
            private global::System.Data.DataColumn columnlngFKGeneralLedger;
            private global::System.Data.DataColumn columnlngFKDepartment;

            public tblEmployeeAdditionDeductionDataTable() {
                this.TableName = "tblEmployeeAdditionDeduction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeAdditionDeductionColumn { get { return this.columnlngPKEmployeeAdditionDeduction; } }
            public global::System.Data.DataColumn lngFKAdditionDeductionColumn { get { return this.columnlngFKAdditionDeduction; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn blnHoursColumn { get { return this.columnblnHours; } }
            public global::System.Data.DataColumn dblValueColumn { get { return this.columndblValue; } }
            public global::System.Data.DataColumn dblLoanAmountColumn { get { return this.columndblLoanAmount; } }
            public global::System.Data.DataColumn dblBFLoanAmountColumn { get { return this.columndblBFLoanAmount; } }
            public global::System.Data.DataColumn dblLoanDeductionColumn { get { return this.columndblLoanDeduction; } }
            public global::System.Data.DataColumn dblBFLoanDeductionColumn { get { return this.columndblBFLoanDeduction; } }
            public global::System.Data.DataColumn dtmRBStartDateColumn { get { return this.columndtmRBStartDate; } }
            public global::System.Data.DataColumn lngFKLUPaymentMethodColumn { get { return this.columnlngFKLUPaymentMethod; } }
            public global::System.Data.DataColumn lngFKBankAccountColumn { get { return this.columnlngFKBankAccount; } }
            public global::System.Data.DataColumn blnCISDednColumn { get { return this.columnblnCISDedn; } }
            public global::System.Data.DataColumn lngFKCustomerColumn { get { return this.columnlngFKCustomer; } }
            public global::System.Data.DataColumn lngFKBillingRateColumn { get { return this.columnlngFKBillingRate; } }
            public global::System.Data.DataColumn strPayandBillRefColumn { get { return this.columnstrPayandBillRef; } }
            public global::System.Data.DataColumn blnUmbrellaExpColumn { get { return this.columnblnUmbrellaExp; } }
            public global::System.Data.DataColumn dblRateColumn { get { return this.columndblRate; } }
            public global::System.Data.DataColumn lngFKGeneralLedgerColumn { get { return this.columnlngFKGeneralLedger; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeAdditionDeductionRow this[int index] { get { return ((tblEmployeeAdditionDeductionRow)(this.Rows[index])); } }

            public void AddtblEmployeeAdditionDeductionRow(tblEmployeeAdditionDeductionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeAdditionDeductionDataTable cln = ((tblEmployeeAdditionDeductionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeAdditionDeductionDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeAdditionDeduction = base.Columns["lngPKEmployeeAdditionDeduction"];
                this.columnlngFKAdditionDeduction = base.Columns["lngFKAdditionDeduction"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnblnHours = base.Columns["blnHours"];
                this.columndblValue = base.Columns["dblValue"];
                this.columndblLoanAmount = base.Columns["dblLoanAmount"];
                this.columndblBFLoanAmount = base.Columns["dblBFLoanAmount"];
                this.columndblLoanDeduction = base.Columns["dblLoanDeduction"];
                this.columndblBFLoanDeduction = base.Columns["dblBFLoanDeduction"];
                this.columndtmRBStartDate = base.Columns["dtmRBStartDate"];
                this.columnlngFKLUPaymentMethod = base.Columns["lngFKLUPaymentMethod"];
                this.columnlngFKBankAccount = base.Columns["lngFKBankAccount"];
                this.columnblnCISDedn = base.Columns["blnCISDedn"];
                this.columnlngFKCustomer = base.Columns["lngFKCustomer"];
                this.columnlngFKBillingRate = base.Columns["lngFKBillingRate"];
                this.columnstrPayandBillRef = base.Columns["strPayandBillRef"];
                this.columnblnUmbrellaExp = base.Columns["blnUmbrellaExp"];
                this.columndblRate = base.Columns["dblRate"];
                this.columnlngFKGeneralLedger = base.Columns["lngFKGeneralLedger"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeAdditionDeduction = new global::System.Data.DataColumn("lngPKEmployeeAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeAdditionDeduction);
                this.columnlngFKAdditionDeduction = new global::System.Data.DataColumn("lngFKAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAdditionDeduction);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnblnHours = new global::System.Data.DataColumn("blnHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHours);
                this.columndblValue = new global::System.Data.DataColumn("dblValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblValue);
                this.columndblLoanAmount = new global::System.Data.DataColumn("dblLoanAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLoanAmount);
                this.columndblBFLoanAmount = new global::System.Data.DataColumn("dblBFLoanAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanAmount);
                this.columndblLoanDeduction = new global::System.Data.DataColumn("dblLoanDeduction", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLoanDeduction);
                this.columndblBFLoanDeduction = new global::System.Data.DataColumn("dblBFLoanDeduction", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanDeduction);
                this.columndtmRBStartDate = new global::System.Data.DataColumn("dtmRBStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmRBStartDate);
                this.columnlngFKLUPaymentMethod = new global::System.Data.DataColumn("lngFKLUPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPaymentMethod);
                this.columnlngFKBankAccount = new global::System.Data.DataColumn("lngFKBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBankAccount);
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
                this.columndblRate = new global::System.Data.DataColumn("dblRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate);
                this.columnlngFKGeneralLedger = new global::System.Data.DataColumn("lngFKGeneralLedger", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKGeneralLedger);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
            }

            public tblEmployeeAdditionDeductionRow NewtblEmployeeAdditionDeductionRow() { return ((tblEmployeeAdditionDeductionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeAdditionDeductionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeAdditionDeductionRow); }
        }

        public partial class tblEmployeeAdditionDeductionRow : global::System.Data.DataRow {
            private tblEmployeeAdditionDeductionDataTable tabletblEmployeeAdditionDeduction;

            internal tblEmployeeAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeAdditionDeduction = ((tblEmployeeAdditionDeductionDataTable)(this.Table)); }

            public int lngPKEmployeeAdditionDeduction {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngPKEmployeeAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeAdditionDeduction' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngPKEmployeeAdditionDeductionColumn] = value; }
            }

            public int lngFKAdditionDeduction {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngFKAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAdditionDeduction' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngFKAdditionDeductionColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngFKEmployeeColumn] = value; }
            }

            public bool blnHours {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeAdditionDeduction.blnHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHours' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.blnHoursColumn] = value; }
            }

            public double dblValue {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAdditionDeduction.dblValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblValue' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.dblValueColumn] = value; }
            }

            public double dblLoanAmount {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAdditionDeduction.dblLoanAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLoanAmount' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.dblLoanAmountColumn] = value; }
            }

            public double dblBFLoanAmount {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAdditionDeduction.dblBFLoanAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanAmount' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.dblBFLoanAmountColumn] = value; }
            }

            public double dblLoanDeduction {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAdditionDeduction.dblLoanDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLoanDeduction' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.dblLoanDeductionColumn] = value; }
            }

            public double dblBFLoanDeduction {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAdditionDeduction.dblBFLoanDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanDeduction' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.dblBFLoanDeductionColumn] = value; }
            }

            public global::System.DateTime dtmRBStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeAdditionDeduction.dtmRBStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmRBStartDate' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.dtmRBStartDateColumn] = value; }
            }

            public int lngFKLUPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngFKLUPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPaymentMethod' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngFKLUPaymentMethodColumn] = value; }
            }

            public int lngFKBankAccount {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngFKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccount' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngFKBankAccountColumn] = value; }
            }

            public bool blnCISDedn {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeAdditionDeduction.blnCISDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCISDedn' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.blnCISDednColumn] = value; }
            }

            public int lngFKCustomer {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngFKCustomerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCustomer' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngFKCustomerColumn] = value; }
            }

            public int lngFKBillingRate {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngFKBillingRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBillingRate' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngFKBillingRateColumn] = value; }
            }

            public string strPayandBillRef {
                get {
                    try { return ((string)(this[this.tabletblEmployeeAdditionDeduction.strPayandBillRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayandBillRef' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.strPayandBillRefColumn] = value; }
            }

            public bool blnUmbrellaExp {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeAdditionDeduction.blnUmbrellaExpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUmbrellaExp' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.blnUmbrellaExpColumn] = value; }
            }

            public double dblRate {
                get {
                    try { return ((double)(this[this.tabletblEmployeeAdditionDeduction.dblRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.dblRateColumn] = value; }
            }

            public int lngFKGeneralLedger {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngFKGeneralLedgerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKGeneralLedger' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngFKGeneralLedgerColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblEmployeeAdditionDeduction.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblEmployeeAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeAdditionDeduction.lngFKDepartmentColumn] = value; }
            }
        }
    }
}
