// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEndOfYearPayAEO : global::System.Data.DataSet {
        private tblEndOfYearPayAEODataTable tabletblEndOfYearPayAEO;

        public dstEndOfYearPayAEO() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEndOfYearPayAEODataTable tblEndOfYearPayAEO { get { return this.tabletblEndOfYearPayAEO; } }

        public override global::System.Data.DataSet Clone() {
            dstEndOfYearPayAEO cln = ((dstEndOfYearPayAEO)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEndOfYearPayAEO = ((tblEndOfYearPayAEODataTable)(base.Tables["tblEndOfYearPayAEO"]));
            if ((this.tabletblEndOfYearPayAEO != null)) {
                this.tabletblEndOfYearPayAEO.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEndOfYearPayAEO";
            this.tabletblEndOfYearPayAEO = new tblEndOfYearPayAEODataTable();
            base.Tables.Add(this.tabletblEndOfYearPayAEO);
        }

        public partial class tblEndOfYearPayAEODataTable : global::System.Data.TypedTableBase<tblEndOfYearPayAEORow> {
            private global::System.Data.DataColumn columnlngPKEndOfYearPayAEO;
            private global::System.Data.DataColumn columnlngFKEmployeeAEO;
            private global::System.Data.DataColumn columndblBFLoanAmount;
            private global::System.Data.DataColumn columndblBFLoanDeduction;
            private global::System.Data.DataColumn columndblCFDeficitAmount;
            private global::System.Data.DataColumn columndblCFPERAmount;

            public tblEndOfYearPayAEODataTable() {
                this.TableName = "tblEndOfYearPayAEO";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEndOfYearPayAEOColumn { get { return this.columnlngPKEndOfYearPayAEO; } }
            public global::System.Data.DataColumn lngFKEmployeeAEOColumn { get { return this.columnlngFKEmployeeAEO; } }
            public global::System.Data.DataColumn dblBFLoanAmountColumn { get { return this.columndblBFLoanAmount; } }
            public global::System.Data.DataColumn dblBFLoanDeductionColumn { get { return this.columndblBFLoanDeduction; } }
            public global::System.Data.DataColumn dblCFDeficitAmountColumn { get { return this.columndblCFDeficitAmount; } }
            public global::System.Data.DataColumn dblCFPERAmountColumn { get { return this.columndblCFPERAmount; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEndOfYearPayAEORow this[int index] { get { return ((tblEndOfYearPayAEORow)(this.Rows[index])); } }

            public void AddtblEndOfYearPayAEORow(tblEndOfYearPayAEORow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEndOfYearPayAEODataTable cln = ((tblEndOfYearPayAEODataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEndOfYearPayAEODataTable(); }

            internal void InitVars() {
                this.columnlngPKEndOfYearPayAEO = base.Columns["lngPKEndOfYearPayAEO"];
                this.columnlngFKEmployeeAEO = base.Columns["lngFKEmployeeAEO"];
                this.columndblBFLoanAmount = base.Columns["dblBFLoanAmount"];
                this.columndblBFLoanDeduction = base.Columns["dblBFLoanDeduction"];
                this.columndblCFDeficitAmount = base.Columns["dblCFDeficitAmount"];
                this.columndblCFPERAmount = base.Columns["dblCFPERAmount"];
            }

            private void InitClass() {
                this.columnlngPKEndOfYearPayAEO = new global::System.Data.DataColumn("lngPKEndOfYearPayAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEndOfYearPayAEO);
                this.columnlngFKEmployeeAEO = new global::System.Data.DataColumn("lngFKEmployeeAEO", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployeeAEO);
                this.columndblBFLoanAmount = new global::System.Data.DataColumn("dblBFLoanAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanAmount);
                this.columndblBFLoanDeduction = new global::System.Data.DataColumn("dblBFLoanDeduction", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFLoanDeduction);
                this.columndblCFDeficitAmount = new global::System.Data.DataColumn("dblCFDeficitAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCFDeficitAmount);
                this.columndblCFPERAmount = new global::System.Data.DataColumn("dblCFPERAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCFPERAmount);
            }

            public tblEndOfYearPayAEORow NewtblEndOfYearPayAEORow() { return ((tblEndOfYearPayAEORow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEndOfYearPayAEORow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEndOfYearPayAEORow); }
        }

        public partial class tblEndOfYearPayAEORow : global::System.Data.DataRow {
            private tblEndOfYearPayAEODataTable tabletblEndOfYearPayAEO;

            internal tblEndOfYearPayAEORow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEndOfYearPayAEO = ((tblEndOfYearPayAEODataTable)(this.Table)); }

            public int lngPKEndOfYearPayAEO {
                get {
                    try { return ((int)(this[this.tabletblEndOfYearPayAEO.lngPKEndOfYearPayAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEndOfYearPayAEO' in table 'tblEndOfYearPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEndOfYearPayAEO.lngPKEndOfYearPayAEOColumn] = value; }
            }

            public int lngFKEmployeeAEO {
                get {
                    try { return ((int)(this[this.tabletblEndOfYearPayAEO.lngFKEmployeeAEOColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployeeAEO' in table 'tblEndOfYearPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEndOfYearPayAEO.lngFKEmployeeAEOColumn] = value; }
            }

            public double dblBFLoanAmount {
                get {
                    try { return ((double)(this[this.tabletblEndOfYearPayAEO.dblBFLoanAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanAmount' in table 'tblEndOfYearPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEndOfYearPayAEO.dblBFLoanAmountColumn] = value; }
            }

            public double dblBFLoanDeduction {
                get {
                    try { return ((double)(this[this.tabletblEndOfYearPayAEO.dblBFLoanDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFLoanDeduction' in table 'tblEndOfYearPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEndOfYearPayAEO.dblBFLoanDeductionColumn] = value; }
            }

            public double dblCFDeficitAmount {
                get {
                    try { return ((double)(this[this.tabletblEndOfYearPayAEO.dblCFDeficitAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFDeficitAmount' in table 'tblEndOfYearPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEndOfYearPayAEO.dblCFDeficitAmountColumn] = value; }
            }

            public double dblCFPERAmount {
                get {
                    try { return ((double)(this[this.tabletblEndOfYearPayAEO.dblCFPERAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFPERAmount' in table 'tblEndOfYearPayAEO' is DBNull.", e); }
                }
                set { this[this.tabletblEndOfYearPayAEO.dblCFPERAmountColumn] = value; }
            }
        }
    }
}
