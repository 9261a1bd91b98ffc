// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPeriodWeek : global::System.Data.DataSet {
        private tblPeriodWeekDataTable tabletblPeriodWeek;

        public dstPeriodWeek() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPeriodWeekDataTable tblPeriodWeek { get { return this.tabletblPeriodWeek; } }

        public override global::System.Data.DataSet Clone() {
            dstPeriodWeek cln = ((dstPeriodWeek)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPeriodWeek = ((tblPeriodWeekDataTable)(base.Tables["tblPeriodWeek"]));
            if ((this.tabletblPeriodWeek != null)) {
                this.tabletblPeriodWeek.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPeriodWeek";
            this.tabletblPeriodWeek = new tblPeriodWeekDataTable();
            base.Tables.Add(this.tabletblPeriodWeek);
        }

        public partial class tblPeriodWeekDataTable : global::System.Data.TypedTableBase<tblPeriodWeekRow> {
            private global::System.Data.DataColumn columnlngPKPeriodWeek;
            private global::System.Data.DataColumn columnlngFKLUTaxYear;
            private global::System.Data.DataColumn columnlngWeekNumber;
            private global::System.Data.DataColumn columndtmWeekStartDate;
            private global::System.Data.DataColumn columndtmWeekEndDate;
            private global::System.Data.DataColumn columndtmPayDate;

            public tblPeriodWeekDataTable() {
                this.TableName = "tblPeriodWeek";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPeriodWeekColumn { get { return this.columnlngPKPeriodWeek; } }
            public global::System.Data.DataColumn lngFKLUTaxYearColumn { get { return this.columnlngFKLUTaxYear; } }
            public global::System.Data.DataColumn lngWeekNumberColumn { get { return this.columnlngWeekNumber; } }
            public global::System.Data.DataColumn dtmWeekStartDateColumn { get { return this.columndtmWeekStartDate; } }
            public global::System.Data.DataColumn dtmWeekEndDateColumn { get { return this.columndtmWeekEndDate; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPeriodWeekRow this[int index] { get { return ((tblPeriodWeekRow)(this.Rows[index])); } }

            public void AddtblPeriodWeekRow(tblPeriodWeekRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPeriodWeekDataTable cln = ((tblPeriodWeekDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPeriodWeekDataTable(); }

            internal void InitVars() {
                this.columnlngPKPeriodWeek = base.Columns["lngPKPeriodWeek"];
                this.columnlngFKLUTaxYear = base.Columns["lngFKLUTaxYear"];
                this.columnlngWeekNumber = base.Columns["lngWeekNumber"];
                this.columndtmWeekStartDate = base.Columns["dtmWeekStartDate"];
                this.columndtmWeekEndDate = base.Columns["dtmWeekEndDate"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
            }

            private void InitClass() {
                this.columnlngPKPeriodWeek = new global::System.Data.DataColumn("lngPKPeriodWeek", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPeriodWeek);
                this.columnlngFKLUTaxYear = new global::System.Data.DataColumn("lngFKLUTaxYear", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUTaxYear);
                this.columnlngWeekNumber = new global::System.Data.DataColumn("lngWeekNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeekNumber);
                this.columndtmWeekStartDate = new global::System.Data.DataColumn("dtmWeekStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmWeekStartDate);
                this.columndtmWeekEndDate = new global::System.Data.DataColumn("dtmWeekEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmWeekEndDate);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
            }

            public tblPeriodWeekRow NewtblPeriodWeekRow() { return ((tblPeriodWeekRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPeriodWeekRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPeriodWeekRow); }
        }

        public partial class tblPeriodWeekRow : global::System.Data.DataRow {
            private tblPeriodWeekDataTable tabletblPeriodWeek;

            internal tblPeriodWeekRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPeriodWeek = ((tblPeriodWeekDataTable)(this.Table)); }

            public int lngPKPeriodWeek {
                get {
                    try { return ((int)(this[this.tabletblPeriodWeek.lngPKPeriodWeekColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPeriodWeek' in table 'tblPeriodWeek' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodWeek.lngPKPeriodWeekColumn] = value; }
            }

            public int lngFKLUTaxYear {
                get {
                    try { return ((int)(this[this.tabletblPeriodWeek.lngFKLUTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUTaxYear' in table 'tblPeriodWeek' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodWeek.lngFKLUTaxYearColumn] = value; }
            }

            public int lngWeekNumber {
                get {
                    try { return ((int)(this[this.tabletblPeriodWeek.lngWeekNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNumber' in table 'tblPeriodWeek' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodWeek.lngWeekNumberColumn] = value; }
            }

            public global::System.DateTime dtmWeekStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPeriodWeek.dtmWeekStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWeekStartDate' in table 'tblPeriodWeek' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodWeek.dtmWeekStartDateColumn] = value; }
            }

            public global::System.DateTime dtmWeekEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPeriodWeek.dtmWeekEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWeekEndDate' in table 'tblPeriodWeek' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodWeek.dtmWeekEndDateColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPeriodWeek.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblPeriodWeek' is DBNull.", e); }
                }
                set { this[this.tabletblPeriodWeek.dtmPayDateColumn] = value; }
            }
        }
    }
}
