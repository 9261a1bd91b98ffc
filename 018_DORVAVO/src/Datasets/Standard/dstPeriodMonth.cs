// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPeriodMonth : global::System.Data.DataSet {
        private tblPeriodMonthDataTable tabletblPeriodMonth;

        public dstPeriodMonth() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPeriodMonthDataTable tblPeriodMonth { get { return this.tabletblPeriodMonth; } }

        public override global::System.Data.DataSet Clone() {
            dstPeriodMonth cln = ((dstPeriodMonth)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPeriodMonth = ((tblPeriodMonthDataTable)(base.Tables["tblPeriodMonth"]));
            if ((this.tabletblPeriodMonth != null)) {
                this.tabletblPeriodMonth.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPeriodMonth";
            this.tabletblPeriodMonth = new tblPeriodMonthDataTable();
            base.Tables.Add(this.tabletblPeriodMonth);
        }

        public partial class tblPeriodMonthDataTable : global::System.Data.TypedTableBase<tblPeriodMonthRow> {
            private global::System.Data.DataColumn columnlngPKPeriodMonth;
            private global::System.Data.DataColumn columnlngFKLUTaxYear;
            private global::System.Data.DataColumn columnlngMonthNumber;
            private global::System.Data.DataColumn columndtmMonthStartDate;
            private global::System.Data.DataColumn columndtmMonthEndDate;
            private global::System.Data.DataColumn columndtmPayDate;

            public tblPeriodMonthDataTable() {
                this.TableName = "tblPeriodMonth";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPeriodMonthColumn { get { return this.columnlngPKPeriodMonth; } }
            public global::System.Data.DataColumn lngFKLUTaxYearColumn { get { return this.columnlngFKLUTaxYear; } }
            public global::System.Data.DataColumn lngMonthNumberColumn { get { return this.columnlngMonthNumber; } }
            public global::System.Data.DataColumn dtmMonthStartDateColumn { get { return this.columndtmMonthStartDate; } }
            public global::System.Data.DataColumn dtmMonthEndDateColumn { get { return this.columndtmMonthEndDate; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPeriodMonthRow this[int index] { get { return ((tblPeriodMonthRow)(this.Rows[index])); } }

            public void AddtblPeriodMonthRow(tblPeriodMonthRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPeriodMonthDataTable cln = ((tblPeriodMonthDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPeriodMonthDataTable(); }

            internal void InitVars() {
                this.columnlngPKPeriodMonth = base.Columns["lngPKPeriodMonth"];
                this.columnlngFKLUTaxYear = base.Columns["lngFKLUTaxYear"];
                this.columnlngMonthNumber = base.Columns["lngMonthNumber"];
                this.columndtmMonthStartDate = base.Columns["dtmMonthStartDate"];
                this.columndtmMonthEndDate = base.Columns["dtmMonthEndDate"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
            }

            private void InitClass() {
                this.columnlngPKPeriodMonth = new global::System.Data.DataColumn("lngPKPeriodMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPeriodMonth);
                this.columnlngFKLUTaxYear = new global::System.Data.DataColumn("lngFKLUTaxYear", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUTaxYear);
                this.columnlngMonthNumber = new global::System.Data.DataColumn("lngMonthNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthNumber);
                this.columndtmMonthStartDate = new global::System.Data.DataColumn("dtmMonthStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmMonthStartDate);
                this.columndtmMonthEndDate = new global::System.Data.DataColumn("dtmMonthEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmMonthEndDate);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
            }

            public tblPeriodMonthRow NewtblPeriodMonthRow() { return ((tblPeriodMonthRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPeriodMonthRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPeriodMonthRow); }
        }

        public partial class tblPeriodMonthRow : global::System.Data.DataRow {
            private tblPeriodMonthDataTable tabletblPeriodMonth;

            internal tblPeriodMonthRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPeriodMonth = ((tblPeriodMonthDataTable)(this.Table)); }

            public int lngPKPeriodMonth {
                get {
                    try { return ((int)(this[this.tabletblPeriodMonth.lngPKPeriodMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPeriodMonth' in table 'tblPeriodMonth' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodMonth.lngPKPeriodMonthColumn] = value; }
            }

            public int lngFKLUTaxYear {
                get {
                    try { return ((int)(this[this.tabletblPeriodMonth.lngFKLUTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTaxYear' in table 'tblPeriodMonth' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodMonth.lngFKLUTaxYearColumn] = value; }
            }

            public int lngMonthNumber {
                get {
                    try { return ((int)(this[this.tabletblPeriodMonth.lngMonthNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthNumber' in table 'tblPeriodMonth' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodMonth.lngMonthNumberColumn] = value; }
            }

            public global::System.DateTime dtmMonthStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPeriodMonth.dtmMonthStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmMonthStartDate' in table 'tblPeriodMonth' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodMonth.dtmMonthStartDateColumn] = value; }
            }

            public global::System.DateTime dtmMonthEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPeriodMonth.dtmMonthEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmMonthEndDate' in table 'tblPeriodMonth' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodMonth.dtmMonthEndDateColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPeriodMonth.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblPeriodMonth' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodMonth.dtmPayDateColumn] = value; }
            }
        }
    }
}
