// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyTwoWeek : global::System.Data.DataSet {
        private tblCompanyTwoWeekDataTable tabletblCompanyTwoWeek;

        public dstCompanyTwoWeek() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyTwoWeekDataTable tblCompanyTwoWeek { get { return this.tabletblCompanyTwoWeek; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyTwoWeek cln = ((dstCompanyTwoWeek)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyTwoWeek = ((tblCompanyTwoWeekDataTable)(base.Tables["tblCompanyTwoWeek"]));
            if ((this.tabletblCompanyTwoWeek != null)) {
                this.tabletblCompanyTwoWeek.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyTwoWeek";
            this.tabletblCompanyTwoWeek = new tblCompanyTwoWeekDataTable();
            base.Tables.Add(this.tabletblCompanyTwoWeek);
        }

        public partial class tblCompanyTwoWeekDataTable : global::System.Data.TypedTableBase<tblCompanyTwoWeekRow> {
            private global::System.Data.DataColumn columnlngPKCompanyTwoWeek;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngWeekNumber;
            private global::System.Data.DataColumn columndtmWeekStartDate;
            private global::System.Data.DataColumn columndtmWeekEndDate;
            private global::System.Data.DataColumn columndtmPayDate;

            public tblCompanyTwoWeekDataTable() {
                this.TableName = "tblCompanyTwoWeek";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyTwoWeekColumn { get { return this.columnlngPKCompanyTwoWeek; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngWeekNumberColumn { get { return this.columnlngWeekNumber; } }
            public global::System.Data.DataColumn dtmWeekStartDateColumn { get { return this.columndtmWeekStartDate; } }
            public global::System.Data.DataColumn dtmWeekEndDateColumn { get { return this.columndtmWeekEndDate; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyTwoWeekRow this[int index] { get { return ((tblCompanyTwoWeekRow)(this.Rows[index])); } }

            public void AddtblCompanyTwoWeekRow(tblCompanyTwoWeekRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyTwoWeekDataTable cln = ((tblCompanyTwoWeekDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyTwoWeekDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyTwoWeek = base.Columns["lngPKCompanyTwoWeek"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngWeekNumber = base.Columns["lngWeekNumber"];
                this.columndtmWeekStartDate = base.Columns["dtmWeekStartDate"];
                this.columndtmWeekEndDate = base.Columns["dtmWeekEndDate"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
            }

            private void InitClass() {
                this.columnlngPKCompanyTwoWeek = new global::System.Data.DataColumn("lngPKCompanyTwoWeek", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyTwoWeek);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngWeekNumber = new global::System.Data.DataColumn("lngWeekNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeekNumber);
                this.columndtmWeekStartDate = new global::System.Data.DataColumn("dtmWeekStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmWeekStartDate);
                this.columndtmWeekEndDate = new global::System.Data.DataColumn("dtmWeekEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmWeekEndDate);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
            }

            public tblCompanyTwoWeekRow NewtblCompanyTwoWeekRow() { return ((tblCompanyTwoWeekRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyTwoWeekRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyTwoWeekRow); }
        }

        public partial class tblCompanyTwoWeekRow : global::System.Data.DataRow {
            private tblCompanyTwoWeekDataTable tabletblCompanyTwoWeek;

            internal tblCompanyTwoWeekRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyTwoWeek = ((tblCompanyTwoWeekDataTable)(this.Table)); }

            public int lngPKCompanyTwoWeek {
                get {
                    try { return ((int)(this[this.tabletblCompanyTwoWeek.lngPKCompanyTwoWeekColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyTwoWeek' in table 'tblCompanyTwoWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyTwoWeek.lngPKCompanyTwoWeekColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyTwoWeek.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyTwoWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyTwoWeek.lngFKCompanyColumn] = value; }
            }

            public int lngWeekNumber {
                get {
                    try { return ((int)(this[this.tabletblCompanyTwoWeek.lngWeekNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNumber' in table 'tblCompanyTwoWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyTwoWeek.lngWeekNumberColumn] = value; }
            }

            public global::System.DateTime dtmWeekStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyTwoWeek.dtmWeekStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWeekStartDate' in table 'tblCompanyTwoWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyTwoWeek.dtmWeekStartDateColumn] = value; }
            }

            public global::System.DateTime dtmWeekEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyTwoWeek.dtmWeekEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWeekEndDate' in table 'tblCompanyTwoWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyTwoWeek.dtmWeekEndDateColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyTwoWeek.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblCompanyTwoWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyTwoWeek.dtmPayDateColumn] = value; }
            }
        }
    }
}
