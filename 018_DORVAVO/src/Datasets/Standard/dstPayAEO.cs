// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayAEO : global::System.Data.DataSet {
        private tblPayAEODataTable tabletblPayAEO;

        public dstPayAEO() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayAEODataTable tblPayAEO { get { return this.tabletblPayAEO; } }

        public override global::System.Data.DataSet Clone() {
            dstPayAEO cln = ((dstPayAEO)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayAEO = ((tblPayAEODataTable)(base.Tables["tblPayAEO"]));
            if ((this.tabletblPayAEO != null)) {
                this.tabletblPayAEO.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayAEO";
            this.tabletblPayAEO = new tblPayAEODataTable();
            base.Tables.Add(this.tabletblPayAEO);
        }

        public partial class tblPayAEODataTable : global::System.Data.TypedTableBase<tblPayAEORow> {
            private global::System.Data.DataColumn columnlngPKPayAEO;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngFKLUAEO;
            private global::System.Data.DataColumn columnlngFKEmployeeAEO;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columndblBFLoanAmount;
            private global::System.Data.DataColumn columndblBFLoanDeduction;
            private global::System.Data.DataColumn columndblAdminCharge;
            private global::System.Data.DataColumn columndblCFDeficitAmount;
            private global::System.Data.DataColumn columndblCFPERAmount;
            private global::System.Data.DataColumn columnstrReason;
            private global::System.Data.DataColumn columndtmStartDate;
            private global::System.Data.DataColumn columndtmEndDate;
            private global::System.Data.DataColumn columnlngenmAEO;

            public tblPayAEODataTable() {
                this.TableName = "tblPayAEO";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayAEOColumn { get { return this.columnlngPKPayAEO; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngFKLUAEOColumn { get { return this.columnlngFKLUAEO; } }
            public global::System.Data.DataColumn lngFKEmployeeAEOColumn { get { return this.columnlngFKEmployeeAEO; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn dblBFLoanAmountColumn { get { return this.columndblBFLoanAmount; } }
            public global::System.Data.DataColumn dblBFLoanDeductionColumn { get { return this.columndblBFLoanDeduction; } }
            public global::System.Data.DataColumn dblAdminChargeColumn { get { return this.columndblAdminCharge; } }
            public global::System.Data.DataColumn dblCFDeficitAmountColumn { get { return this.columndblCFDeficitAmount; } }
            public global::System.Data.DataColumn dblCFPERAmountColumn { get { return this.columndblCFPERAmount; } }
            public global::System.Data.DataColumn strReasonColumn { get { return this.columnstrReason; } }
            public global::System.Data.DataColumn dtmStartDateColumn { get { return this.columndtmStartDate; } }
            public global::System.Data.DataColumn dtmEndDateColumn { get { return this.columndtmEndDate; } }
            public global::System.Data.DataColumn lngenmAEOColumn { get { return this.columnlngenmAEO; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayAEORow this[int index] { get { return ((tblPayAEORow)(this.Rows[index])); } }

            public void AddtblPayAEORow(tblPayAEORow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayAEODataTable cln = ((tblPayAEODataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayAEODataTable(); }

            internal void InitVars() {
                this.columnlngPKPayAEO = base.Columns["lngPKPayAEO"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngFKLUAEO = base.Columns["lngFKLUAEO"];
                this.columnlngFKEmployeeAEO = base.Columns["lngFKEmployeeAEO"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columndblBFLoanAmount = base.Columns["dblBFLoanAmount"];
                this.columndblBFLoanDeduction = base.Columns["dblBFLoanDeduction"];
                this.columndblAdminCharge = base.Columns["dblAdminCharge"];
                this.columndblCFDeficitAmount = base.Columns["dblCFDeficitAmount"];
                this.columndblCFPERAmount = base.Columns["dblCFPERAmount"];
                this.columnstrReason = base.Columns["strReason"];
                this.columndtmStartDate = base.Columns["dtmStartDate"];
                this.columndtmEndDate = base.Columns["dtmEndDate"];
                this.columnlngenmAEO = base.Columns["lngenmAEO"];
            }

            private void InitClass() {
                this.columnlngPKPayAEO = new global::System.Data.DataColumn("lngPKPayAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayAEO);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngFKLUAEO = new global::System.Data.DataColumn("lngFKLUAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUAEO);
                this.columnlngFKEmployeeAEO = new global::System.Data.DataColumn("lngFKEmployeeAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployeeAEO);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columndblBFLoanAmount = new global::System.Data.DataColumn("dblBFLoanAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanAmount);
                this.columndblBFLoanDeduction = new global::System.Data.DataColumn("dblBFLoanDeduction", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanDeduction);
                this.columndblAdminCharge = new global::System.Data.DataColumn("dblAdminCharge", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAdminCharge);
                this.columndblCFDeficitAmount = new global::System.Data.DataColumn("dblCFDeficitAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCFDeficitAmount);
                this.columndblCFPERAmount = new global::System.Data.DataColumn("dblCFPERAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCFPERAmount);
                this.columnstrReason = new global::System.Data.DataColumn("strReason", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrReason);
                this.columndtmStartDate = new global::System.Data.DataColumn("dtmStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartDate);
                this.columndtmEndDate = new global::System.Data.DataColumn("dtmEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEndDate);
                this.columnlngenmAEO = new global::System.Data.DataColumn("lngenmAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAEO);
            }

            public tblPayAEORow NewtblPayAEORow() { return ((tblPayAEORow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayAEORow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayAEORow); }
        }

        public partial class tblPayAEORow : global::System.Data.DataRow {
            private tblPayAEODataTable tabletblPayAEO;

            internal tblPayAEORow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayAEO = ((tblPayAEODataTable)(this.Table)); }

            public int lngPKPayAEO {
                get {
                    try { return ((int)(this[this.tabletblPayAEO.lngPKPayAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayAEO' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.lngPKPayAEOColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayAEO.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.lngFKPayColumn] = value; }
            }

            public int lngFKLUAEO {
                get {
                    try { return ((int)(this[this.tabletblPayAEO.lngFKLUAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUAEO' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.lngFKLUAEOColumn] = value; }
            }

            public int lngFKEmployeeAEO {
                get {
                    try { return ((int)(this[this.tabletblPayAEO.lngFKEmployeeAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployeeAEO' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.lngFKEmployeeAEOColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblPayAEO.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.dblAmountColumn] = value; }
            }

            public double dblBFLoanAmount {
                get {
                    try { return ((double)(this[this.tabletblPayAEO.dblBFLoanAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanAmount' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.dblBFLoanAmountColumn] = value; }
            }

            public double dblBFLoanDeduction {
                get {
                    try { return ((double)(this[this.tabletblPayAEO.dblBFLoanDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanDeduction' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.dblBFLoanDeductionColumn] = value; }
            }

            public double dblAdminCharge {
                get {
                    try { return ((double)(this[this.tabletblPayAEO.dblAdminChargeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAdminCharge' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.dblAdminChargeColumn] = value; }
            }

            public double dblCFDeficitAmount {
                get {
                    try { return ((double)(this[this.tabletblPayAEO.dblCFDeficitAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFDeficitAmount' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.dblCFDeficitAmountColumn] = value; }
            }

            public double dblCFPERAmount {
                get {
                    try { return ((double)(this[this.tabletblPayAEO.dblCFPERAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFPERAmount' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.dblCFPERAmountColumn] = value; }
            }

            public string strReason {
                get {
                    try { return ((string)(this[this.tabletblPayAEO.strReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strReason' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.strReasonColumn] = value; }
            }

            public global::System.DateTime dtmStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayAEO.dtmStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartDate' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.dtmStartDateColumn] = value; }
            }

            public global::System.DateTime dtmEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayAEO.dtmEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEndDate' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.dtmEndDateColumn] = value; }
            }

            public int lngenmAEO {
                get {
                    try { return ((int)(this[this.tabletblPayAEO.lngenmAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAEO' in table 'tblPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblPayAEO.lngenmAEOColumn] = value; }
            }
        }
    }
}
