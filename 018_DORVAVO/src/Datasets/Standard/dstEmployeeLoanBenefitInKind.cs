// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeLoanBenefitInKind : global::System.Data.DataSet {
        private tblEmployeeLoanBenefitInKindDataTable tabletblEmployeeLoanBenefitInKind;

        public dstEmployeeLoanBenefitInKind() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeLoanBenefitInKindDataTable tblEmployeeLoanBenefitInKind { get { return this.tabletblEmployeeLoanBenefitInKind; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeLoanBenefitInKind cln = ((dstEmployeeLoanBenefitInKind)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeLoanBenefitInKind = ((tblEmployeeLoanBenefitInKindDataTable)(base.Tables["tblEmployeeLoanBenefitInKind"]));
            if ((this.tabletblEmployeeLoanBenefitInKind != null)) {
                this.tabletblEmployeeLoanBenefitInKind.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeLoanBenefitInKind";
            this.tabletblEmployeeLoanBenefitInKind = new tblEmployeeLoanBenefitInKindDataTable();
            base.Tables.Add(this.tabletblEmployeeLoanBenefitInKind);
        }

        public partial class tblEmployeeLoanBenefitInKindDataTable : global::System.Data.TypedTableBase<tblEmployeeLoanBenefitInKindRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeLoanBenefitInKind;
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

            public tblEmployeeLoanBenefitInKindDataTable() {
                this.TableName = "tblEmployeeLoanBenefitInKind";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeLoanBenefitInKindColumn { get { return this.columnlngPKEmployeeLoanBenefitInKind; } }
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

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeLoanBenefitInKindRow this[int index] { get { return ((tblEmployeeLoanBenefitInKindRow)(this.Rows[index])); } }

            public void AddtblEmployeeLoanBenefitInKindRow(tblEmployeeLoanBenefitInKindRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeLoanBenefitInKindDataTable cln = ((tblEmployeeLoanBenefitInKindDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeLoanBenefitInKindDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeLoanBenefitInKind = base.Columns["lngPKEmployeeLoanBenefitInKind"];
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
            }

            private void InitClass() {
                this.columnlngPKEmployeeLoanBenefitInKind = new global::System.Data.DataColumn("lngPKEmployeeLoanBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeLoanBenefitInKind);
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
            }

            public tblEmployeeLoanBenefitInKindRow NewtblEmployeeLoanBenefitInKindRow() { return ((tblEmployeeLoanBenefitInKindRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeLoanBenefitInKindRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeLoanBenefitInKindRow); }
        }

        public partial class tblEmployeeLoanBenefitInKindRow : global::System.Data.DataRow {
            private tblEmployeeLoanBenefitInKindDataTable tabletblEmployeeLoanBenefitInKind;

            internal tblEmployeeLoanBenefitInKindRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeLoanBenefitInKind = ((tblEmployeeLoanBenefitInKindDataTable)(this.Table)); }

            public int lngPKEmployeeLoanBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblEmployeeLoanBenefitInKind.lngPKEmployeeLoanBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeLoanBenefitInKind' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.lngPKEmployeeLoanBenefitInKindColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeLoanBenefitInKind.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.lngFKEmployeeColumn] = value; }
            }

            public int lngNumberOfJointBorrowers {
                get {
                    try { return ((int)(this[this.tabletblEmployeeLoanBenefitInKind.lngNumberOfJointBorrowersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNumberOfJointBorrowers' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.lngNumberOfJointBorrowersColumn] = value; }
            }

            public double dblAmountOutstandingAtStartOfYear {
                get {
                    try { return ((double)(this[this.tabletblEmployeeLoanBenefitInKind.dblAmountOutstandingAtStartOfYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmountOutstandingAtStartOfYear' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dblAmountOutstandingAtStartOfYearColumn] = value; }
            }

            public double dblAmountOutstandingAtEndOfYear {
                get {
                    try { return ((double)(this[this.tabletblEmployeeLoanBenefitInKind.dblAmountOutstandingAtEndOfYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmountOutstandingAtEndOfYear' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dblAmountOutstandingAtEndOfYearColumn] = value; }
            }

            public double dblMaximumAmountOutstanding {
                get {
                    try { return ((double)(this[this.tabletblEmployeeLoanBenefitInKind.dblMaximumAmountOutstandingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMaximumAmountOutstanding' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dblMaximumAmountOutstandingColumn] = value; }
            }

            public double dblInterestPaidInYear {
                get {
                    try { return ((double)(this[this.tabletblEmployeeLoanBenefitInKind.dblInterestPaidInYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblInterestPaidInYear' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dblInterestPaidInYearColumn] = value; }
            }

            public global::System.DateTime dtmDateLoanMade {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeLoanBenefitInKind.dtmDateLoanMadeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateLoanMade' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dtmDateLoanMadeColumn] = value; }
            }

            public global::System.DateTime dtmDateLoanDischarged {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeLoanBenefitInKind.dtmDateLoanDischargedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateLoanDischarged' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dtmDateLoanDischargedColumn] = value; }
            }

            public double dblCashEquivalentOfLoan {
                get {
                    try { return ((double)(this[this.tabletblEmployeeLoanBenefitInKind.dblCashEquivalentOfLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCashEquivalentOfLoan' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dblCashEquivalentOfLoanColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeLoanBenefitInKind.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dtmCreatedColumn] = value; }
            }

            public global::System.DateTime dtmModified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeLoanBenefitInKind.dtmModifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModified' in table 'tblEmployeeLoanBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeLoanBenefitInKind.dtmModifiedColumn] = value; }
            }
        }
    }
}
