// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayTaxCredit : global::System.Data.DataSet {
        private tblPayTaxCreditDataTable tabletblPayTaxCredit;

        public dstPayTaxCredit() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayTaxCreditDataTable tblPayTaxCredit { get { return this.tabletblPayTaxCredit; } }

        public override global::System.Data.DataSet Clone() {
            dstPayTaxCredit cln = ((dstPayTaxCredit)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayTaxCredit = ((tblPayTaxCreditDataTable)(base.Tables["tblPayTaxCredit"]));
            if ((this.tabletblPayTaxCredit != null)) {
                this.tabletblPayTaxCredit.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayTaxCredit";
            this.tabletblPayTaxCredit = new tblPayTaxCreditDataTable();
            base.Tables.Add(this.tabletblPayTaxCredit);
        }

        public partial class tblPayTaxCreditDataTable : global::System.Data.TypedTableBase<tblPayTaxCreditRow> {
            private global::System.Data.DataColumn columnlngPKPayTaxCredit;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngFKTaxCredit;
            private global::System.Data.DataColumn columnlngDaysPaid;
            private global::System.Data.DataColumn columndblDailyRate;
            private global::System.Data.DataColumn columndblCFValueToDate;

            public tblPayTaxCreditDataTable() {
                this.TableName = "tblPayTaxCredit";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayTaxCreditColumn { get { return this.columnlngPKPayTaxCredit; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngFKTaxCreditColumn { get { return this.columnlngFKTaxCredit; } }
            public global::System.Data.DataColumn lngDaysPaidColumn { get { return this.columnlngDaysPaid; } }
            public global::System.Data.DataColumn dblDailyRateColumn { get { return this.columndblDailyRate; } }
            public global::System.Data.DataColumn dblCFValueToDateColumn { get { return this.columndblCFValueToDate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayTaxCreditRow this[int index] { get { return ((tblPayTaxCreditRow)(this.Rows[index])); } }

            public void AddtblPayTaxCreditRow(tblPayTaxCreditRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayTaxCreditDataTable cln = ((tblPayTaxCreditDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayTaxCreditDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayTaxCredit = base.Columns["lngPKPayTaxCredit"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngFKTaxCredit = base.Columns["lngFKTaxCredit"];
                this.columnlngDaysPaid = base.Columns["lngDaysPaid"];
                this.columndblDailyRate = base.Columns["dblDailyRate"];
                this.columndblCFValueToDate = base.Columns["dblCFValueToDate"];
            }

            private void InitClass() {
                this.columnlngPKPayTaxCredit = new global::System.Data.DataColumn("lngPKPayTaxCredit", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayTaxCredit);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngFKTaxCredit = new global::System.Data.DataColumn("lngFKTaxCredit", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKTaxCredit);
                this.columnlngDaysPaid = new global::System.Data.DataColumn("lngDaysPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDaysPaid);
                this.columndblDailyRate = new global::System.Data.DataColumn("dblDailyRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblDailyRate);
                this.columndblCFValueToDate = new global::System.Data.DataColumn("dblCFValueToDate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCFValueToDate);
            }

            public tblPayTaxCreditRow NewtblPayTaxCreditRow() { return ((tblPayTaxCreditRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayTaxCreditRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayTaxCreditRow); }
        }

        public partial class tblPayTaxCreditRow : global::System.Data.DataRow {
            private tblPayTaxCreditDataTable tabletblPayTaxCredit;

            internal tblPayTaxCreditRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayTaxCredit = ((tblPayTaxCreditDataTable)(this.Table)); }

            public int lngPKPayTaxCredit {
                get {
                    try { return ((int)(this[this.tabletblPayTaxCredit.lngPKPayTaxCreditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayTaxCredit' in table 'tblPayTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblPayTaxCredit.lngPKPayTaxCreditColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayTaxCredit.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblPayTaxCredit.lngFKPayColumn] = value; }
            }

            public int lngFKTaxCredit {
                get {
                    try { return ((int)(this[this.tabletblPayTaxCredit.lngFKTaxCreditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKTaxCredit' in table 'tblPayTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblPayTaxCredit.lngFKTaxCreditColumn] = value; }
            }

            public int lngDaysPaid {
                get {
                    try { return ((int)(this[this.tabletblPayTaxCredit.lngDaysPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngDaysPaid' in table 'tblPayTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblPayTaxCredit.lngDaysPaidColumn] = value; }
            }

            public double dblDailyRate {
                get {
                    try { return ((double)(this[this.tabletblPayTaxCredit.dblDailyRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDailyRate' in table 'tblPayTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblPayTaxCredit.dblDailyRateColumn] = value; }
            }

            public double dblCFValueToDate {
                get {
                    try { return ((double)(this[this.tabletblPayTaxCredit.dblCFValueToDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblCFValueToDate' in table 'tblPayTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblPayTaxCredit.dblCFValueToDateColumn] = value; }
            }
        }
    }
}
