// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayLoanBenefitInKind : global::System.Data.DataSet {
        private tblPayLoanBenefitInKindDataTable tabletblPayLoanBenefitInKind;

        public dstPayLoanBenefitInKind() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayLoanBenefitInKindDataTable tblPayLoanBenefitInKind { get { return this.tabletblPayLoanBenefitInKind; } }

        public override global::System.Data.DataSet Clone() {
            dstPayLoanBenefitInKind cln = ((dstPayLoanBenefitInKind)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayLoanBenefitInKind = ((tblPayLoanBenefitInKindDataTable)(base.Tables["tblPayLoanBenefitInKind"]));
            if ((this.tabletblPayLoanBenefitInKind != null)) {
                this.tabletblPayLoanBenefitInKind.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayLoanBenefitInKind";
            this.tabletblPayLoanBenefitInKind = new tblPayLoanBenefitInKindDataTable();
            base.Tables.Add(this.tabletblPayLoanBenefitInKind);
        }

        public partial class tblPayLoanBenefitInKindDataTable : global::System.Data.TypedTableBase<tblPayLoanBenefitInKindRow> {
            private global::System.Data.DataColumn columnlngPKPayLoanBenefitInKind;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngNumberOfJointBorrowers;
            private global::System.Data.DataColumn columndblAmountOutstandingAtStartOfYear;
            private global::System.Data.DataColumn columndblAmountOutstandingAtEndOfYear;
            private global::System.Data.DataColumn columndblMaximumAmountOutstanding;
            private global::System.Data.DataColumn columndblInterestPaidInYear;
            private global::System.Data.DataColumn columndtmDateLoanMade;
            private global::System.Data.DataColumn columndtmDateLoanDischarged;
            private global::System.Data.DataColumn columndblCashEquivalentOfLoan;
            private global::System.Data.DataColumn columndtmCreated;
            private global::System.Data.DataColumn columndtmModified;
            private global::System.Data.DataColumn columndblBFCashEquivalentOfLoan;
            private global::System.Data.DataColumn columnlngFKPay;

            public tblPayLoanBenefitInKindDataTable() {
                this.TableName = "tblPayLoanBenefitInKind";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayLoanBenefitInKindColumn { get { return this.columnlngPKPayLoanBenefitInKind; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngNumberOfJointBorrowersColumn { get { return this.columnlngNumberOfJointBorrowers; } }
            public global::System.Data.DataColumn dblAmountOutstandingAtStartOfYearColumn { get { return this.columndblAmountOutstandingAtStartOfYear; } }
            public global::System.Data.DataColumn dblAmountOutstandingAtEndOfYearColumn { get { return this.columndblAmountOutstandingAtEndOfYear; } }
            public global::System.Data.DataColumn dblMaximumAmountOutstandingColumn { get { return this.columndblMaximumAmountOutstanding; } }
            public global::System.Data.DataColumn dblInterestPaidInYearColumn { get { return this.columndblInterestPaidInYear; } }
            public global::System.Data.DataColumn dtmDateLoanMadeColumn { get { return this.columndtmDateLoanMade; } }
            public global::System.Data.DataColumn dtmDateLoanDischargedColumn { get { return this.columndtmDateLoanDischarged; } }
            public global::System.Data.DataColumn dblCashEquivalentOfLoanColumn { get { return this.columndblCashEquivalentOfLoan; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }
            public global::System.Data.DataColumn dtmModifiedColumn { get { return this.columndtmModified; } }
            public global::System.Data.DataColumn dblBFCashEquivalentOfLoanColumn { get { return this.columndblBFCashEquivalentOfLoan; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayLoanBenefitInKindRow this[int index] { get { return ((tblPayLoanBenefitInKindRow)(this.Rows[index])); } }

            public void AddtblPayLoanBenefitInKindRow(tblPayLoanBenefitInKindRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayLoanBenefitInKindDataTable cln = ((tblPayLoanBenefitInKindDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayLoanBenefitInKindDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayLoanBenefitInKind = base.Columns["lngPKPayLoanBenefitInKind"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngNumberOfJointBorrowers = base.Columns["lngNumberOfJointBorrowers"];
                this.columndblAmountOutstandingAtStartOfYear = base.Columns["dblAmountOutstandingAtStartOfYear"];
                this.columndblAmountOutstandingAtEndOfYear = base.Columns["dblAmountOutstandingAtEndOfYear"];
                this.columndblMaximumAmountOutstanding = base.Columns["dblMaximumAmountOutstanding"];
                this.columndblInterestPaidInYear = base.Columns["dblInterestPaidInYear"];
                this.columndtmDateLoanMade = base.Columns["dtmDateLoanMade"];
                this.columndtmDateLoanDischarged = base.Columns["dtmDateLoanDischarged"];
                this.columndblCashEquivalentOfLoan = base.Columns["dblCashEquivalentOfLoan"];
                this.columndtmCreated = base.Columns["dtmCreated"];
                this.columndtmModified = base.Columns["dtmModified"];
                this.columndblBFCashEquivalentOfLoan = base.Columns["dblBFCashEquivalentOfLoan"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
            }

            private void InitClass() {
                this.columnlngPKPayLoanBenefitInKind = new global::System.Data.DataColumn("lngPKPayLoanBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayLoanBenefitInKind);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngNumberOfJointBorrowers = new global::System.Data.DataColumn("lngNumberOfJointBorrowers", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNumberOfJointBorrowers);
                this.columndblAmountOutstandingAtStartOfYear = new global::System.Data.DataColumn("dblAmountOutstandingAtStartOfYear", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmountOutstandingAtStartOfYear);
                this.columndblAmountOutstandingAtEndOfYear = new global::System.Data.DataColumn("dblAmountOutstandingAtEndOfYear", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmountOutstandingAtEndOfYear);
                this.columndblMaximumAmountOutstanding = new global::System.Data.DataColumn("dblMaximumAmountOutstanding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMaximumAmountOutstanding);
                this.columndblInterestPaidInYear = new global::System.Data.DataColumn("dblInterestPaidInYear", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblInterestPaidInYear);
                this.columndtmDateLoanMade = new global::System.Data.DataColumn("dtmDateLoanMade", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateLoanMade);
                this.columndtmDateLoanDischarged = new global::System.Data.DataColumn("dtmDateLoanDischarged", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateLoanDischarged);
                this.columndblCashEquivalentOfLoan = new global::System.Data.DataColumn("dblCashEquivalentOfLoan", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCashEquivalentOfLoan);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
                this.columndtmModified = new global::System.Data.DataColumn("dtmModified", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModified);
                this.columndblBFCashEquivalentOfLoan = new global::System.Data.DataColumn("dblBFCashEquivalentOfLoan", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFCashEquivalentOfLoan);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
            }

            public tblPayLoanBenefitInKindRow NewtblPayLoanBenefitInKindRow() { return ((tblPayLoanBenefitInKindRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayLoanBenefitInKindRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayLoanBenefitInKindRow); }
        }

        public partial class tblPayLoanBenefitInKindRow : global::System.Data.DataRow {
            private tblPayLoanBenefitInKindDataTable tabletblPayLoanBenefitInKind;

            internal tblPayLoanBenefitInKindRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayLoanBenefitInKind = ((tblPayLoanBenefitInKindDataTable)(this.Table)); }

            public int lngPKPayLoanBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblPayLoanBenefitInKind.lngPKPayLoanBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayLoanBenefitInKind' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.lngPKPayLoanBenefitInKindColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPayLoanBenefitInKind.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.lngFKEmployeeColumn] = value; }
            }

            public int lngNumberOfJointBorrowers {
                get {
                    try { return ((int)(this[this.tabletblPayLoanBenefitInKind.lngNumberOfJointBorrowersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfJointBorrowers' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.lngNumberOfJointBorrowersColumn] = value; }
            }

            public double dblAmountOutstandingAtStartOfYear {
                get {
                    try { return ((double)(this[this.tabletblPayLoanBenefitInKind.dblAmountOutstandingAtStartOfYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmountOutstandingAtStartOfYear' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dblAmountOutstandingAtStartOfYearColumn] = value; }
            }

            public double dblAmountOutstandingAtEndOfYear {
                get {
                    try { return ((double)(this[this.tabletblPayLoanBenefitInKind.dblAmountOutstandingAtEndOfYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmountOutstandingAtEndOfYear' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dblAmountOutstandingAtEndOfYearColumn] = value; }
            }

            public double dblMaximumAmountOutstanding {
                get {
                    try { return ((double)(this[this.tabletblPayLoanBenefitInKind.dblMaximumAmountOutstandingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMaximumAmountOutstanding' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dblMaximumAmountOutstandingColumn] = value; }
            }

            public double dblInterestPaidInYear {
                get {
                    try { return ((double)(this[this.tabletblPayLoanBenefitInKind.dblInterestPaidInYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblInterestPaidInYear' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dblInterestPaidInYearColumn] = value; }
            }

            public global::System.DateTime dtmDateLoanMade {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayLoanBenefitInKind.dtmDateLoanMadeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateLoanMade' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dtmDateLoanMadeColumn] = value; }
            }

            public global::System.DateTime dtmDateLoanDischarged {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayLoanBenefitInKind.dtmDateLoanDischargedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateLoanDischarged' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dtmDateLoanDischargedColumn] = value; }
            }

            public double dblCashEquivalentOfLoan {
                get {
                    try { return ((double)(this[this.tabletblPayLoanBenefitInKind.dblCashEquivalentOfLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCashEquivalentOfLoan' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dblCashEquivalentOfLoanColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayLoanBenefitInKind.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dtmCreatedColumn] = value; }
            }

            public global::System.DateTime dtmModified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayLoanBenefitInKind.dtmModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModified' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dtmModifiedColumn] = value; }
            }

            public double dblBFCashEquivalentOfLoan {
                get {
                    try { return ((double)(this[this.tabletblPayLoanBenefitInKind.dblBFCashEquivalentOfLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFCashEquivalentOfLoan' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.dblBFCashEquivalentOfLoanColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayLoanBenefitInKind.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblPayLoanBenefitInKind.lngFKPayColumn] = value; }
            }
        }
    }
}
