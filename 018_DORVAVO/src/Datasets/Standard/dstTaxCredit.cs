// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTaxCredit : global::System.Data.DataSet {
        private tblTaxCreditDataTable tabletblTaxCredit;

        public dstTaxCredit() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTaxCreditDataTable tblTaxCredit { get { return this.tabletblTaxCredit; } }

        public override global::System.Data.DataSet Clone() {
            dstTaxCredit cln = ((dstTaxCredit)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTaxCredit = ((tblTaxCreditDataTable)(base.Tables["tblTaxCredit"]));
            if ((this.tabletblTaxCredit != null)) {
                this.tabletblTaxCredit.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTaxCredit";
            this.tabletblTaxCredit = new tblTaxCreditDataTable();
            base.Tables.Add(this.tabletblTaxCredit);
        }

        public partial class tblTaxCreditDataTable : global::System.Data.TypedTableBase<tblTaxCreditRow> {
            private global::System.Data.DataColumn columnlngPKTaxCredit;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngTaxCreditType;
            private global::System.Data.DataColumn columndtmStartDate;
            private global::System.Data.DataColumn columndtmStopDate;
            private global::System.Data.DataColumn columndtmEndDate;
            private global::System.Data.DataColumn columndblDayRate;
            private global::System.Data.DataColumn columndblAwardValue;
            private global::System.Data.DataColumn columndblAmountPaidLastTaxYear;

            public tblTaxCreditDataTable() {
                this.TableName = "tblTaxCredit";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTaxCreditColumn { get { return this.columnlngPKTaxCredit; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngTaxCreditTypeColumn { get { return this.columnlngTaxCreditType; } }
            public global::System.Data.DataColumn dtmStartDateColumn { get { return this.columndtmStartDate; } }
            public global::System.Data.DataColumn dtmStopDateColumn { get { return this.columndtmStopDate; } }
            public global::System.Data.DataColumn dtmEndDateColumn { get { return this.columndtmEndDate; } }
            public global::System.Data.DataColumn dblDayRateColumn { get { return this.columndblDayRate; } }
            public global::System.Data.DataColumn dblAwardValueColumn { get { return this.columndblAwardValue; } }
            public global::System.Data.DataColumn dblAmountPaidLastTaxYearColumn { get { return this.columndblAmountPaidLastTaxYear; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTaxCreditRow this[int index] { get { return ((tblTaxCreditRow)(this.Rows[index])); } }

            public void AddtblTaxCreditRow(tblTaxCreditRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTaxCreditDataTable cln = ((tblTaxCreditDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTaxCreditDataTable(); }

            internal void InitVars() {
                this.columnlngPKTaxCredit = base.Columns["lngPKTaxCredit"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngTaxCreditType = base.Columns["lngTaxCreditType"];
                this.columndtmStartDate = base.Columns["dtmStartDate"];
                this.columndtmStopDate = base.Columns["dtmStopDate"];
                this.columndtmEndDate = base.Columns["dtmEndDate"];
                this.columndblDayRate = base.Columns["dblDayRate"];
                this.columndblAwardValue = base.Columns["dblAwardValue"];
                this.columndblAmountPaidLastTaxYear = base.Columns["dblAmountPaidLastTaxYear"];
            }

            private void InitClass() {
                this.columnlngPKTaxCredit = new global::System.Data.DataColumn("lngPKTaxCredit", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTaxCredit);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngTaxCreditType = new global::System.Data.DataColumn("lngTaxCreditType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxCreditType);
                this.columndtmStartDate = new global::System.Data.DataColumn("dtmStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartDate);
                this.columndtmStopDate = new global::System.Data.DataColumn("dtmStopDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStopDate);
                this.columndtmEndDate = new global::System.Data.DataColumn("dtmEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEndDate);
                this.columndblDayRate = new global::System.Data.DataColumn("dblDayRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblDayRate);
                this.columndblAwardValue = new global::System.Data.DataColumn("dblAwardValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAwardValue);
                this.columndblAmountPaidLastTaxYear = new global::System.Data.DataColumn("dblAmountPaidLastTaxYear", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmountPaidLastTaxYear);
            }

            public tblTaxCreditRow NewtblTaxCreditRow() { return ((tblTaxCreditRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTaxCreditRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTaxCreditRow); }
        }

        public partial class tblTaxCreditRow : global::System.Data.DataRow {
            private tblTaxCreditDataTable tabletblTaxCredit;

            internal tblTaxCreditRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTaxCredit = ((tblTaxCreditDataTable)(this.Table)); }

            public int lngPKTaxCredit {
                get {
                    try { return ((int)(this[this.tabletblTaxCredit.lngPKTaxCreditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTaxCredit' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.lngPKTaxCreditColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblTaxCredit.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.lngFKEmployeeColumn] = value; }
            }

            public int lngTaxCreditType {
                get {
                    try { return ((int)(this[this.tabletblTaxCredit.lngTaxCreditTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxCreditType' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.lngTaxCreditTypeColumn] = value; }
            }

            public global::System.DateTime dtmStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTaxCredit.dtmStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartDate' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.dtmStartDateColumn] = value; }
            }

            public global::System.DateTime dtmStopDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTaxCredit.dtmStopDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStopDate' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.dtmStopDateColumn] = value; }
            }

            public global::System.DateTime dtmEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTaxCredit.dtmEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEndDate' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.dtmEndDateColumn] = value; }
            }

            public double dblDayRate {
                get {
                    try { return ((double)(this[this.tabletblTaxCredit.dblDayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDayRate' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.dblDayRateColumn] = value; }
            }

            public double dblAwardValue {
                get {
                    try { return ((double)(this[this.tabletblTaxCredit.dblAwardValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAwardValue' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.dblAwardValueColumn] = value; }
            }

            public double dblAmountPaidLastTaxYear {
                get {
                    try { return ((double)(this[this.tabletblTaxCredit.dblAmountPaidLastTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmountPaidLastTaxYear' in table 'tblTaxCredit' is DBNull.", e); }
                }
                set { this[this.tabletblTaxCredit.dblAmountPaidLastTaxYearColumn] = value; }
            }
        }
    }
}
