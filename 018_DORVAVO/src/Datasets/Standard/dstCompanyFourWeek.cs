// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyFourWeek : global::System.Data.DataSet {
        private tblCompanyFourWeekDataTable tabletblCompanyFourWeek;

        public dstCompanyFourWeek() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyFourWeekDataTable tblCompanyFourWeek { get { return this.tabletblCompanyFourWeek; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyFourWeek cln = ((dstCompanyFourWeek)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyFourWeek = ((tblCompanyFourWeekDataTable)(base.Tables["tblCompanyFourWeek"]));
            if ((this.tabletblCompanyFourWeek != null)) {
                this.tabletblCompanyFourWeek.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyFourWeek";
            this.tabletblCompanyFourWeek = new tblCompanyFourWeekDataTable();
            base.Tables.Add(this.tabletblCompanyFourWeek);
        }

        public partial class tblCompanyFourWeekDataTable : global::System.Data.TypedTableBase<tblCompanyFourWeekRow> {
            private global::System.Data.DataColumn columnlngPKCompanyFourWeek;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngWeekNumber;
            private global::System.Data.DataColumn columndtmWeekStartDate;
            private global::System.Data.DataColumn columndtmWeekEndDate;
            private global::System.Data.DataColumn columndtmPayDate;

            public tblCompanyFourWeekDataTable() {
                this.TableName = "tblCompanyFourWeek";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyFourWeekColumn { get { return this.columnlngPKCompanyFourWeek; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngWeekNumberColumn { get { return this.columnlngWeekNumber; } }
            public global::System.Data.DataColumn dtmWeekStartDateColumn { get { return this.columndtmWeekStartDate; } }
            public global::System.Data.DataColumn dtmWeekEndDateColumn { get { return this.columndtmWeekEndDate; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyFourWeekRow this[int index] { get { return ((tblCompanyFourWeekRow)(this.Rows[index])); } }

            public void AddtblCompanyFourWeekRow(tblCompanyFourWeekRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyFourWeekDataTable cln = ((tblCompanyFourWeekDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyFourWeekDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyFourWeek = base.Columns["lngPKCompanyFourWeek"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngWeekNumber = base.Columns["lngWeekNumber"];
                this.columndtmWeekStartDate = base.Columns["dtmWeekStartDate"];
                this.columndtmWeekEndDate = base.Columns["dtmWeekEndDate"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
            }

            private void InitClass() {
                this.columnlngPKCompanyFourWeek = new global::System.Data.DataColumn("lngPKCompanyFourWeek", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyFourWeek);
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

            public tblCompanyFourWeekRow NewtblCompanyFourWeekRow() { return ((tblCompanyFourWeekRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyFourWeekRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyFourWeekRow); }
        }

        public partial class tblCompanyFourWeekRow : global::System.Data.DataRow {
            private tblCompanyFourWeekDataTable tabletblCompanyFourWeek;

            internal tblCompanyFourWeekRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyFourWeek = ((tblCompanyFourWeekDataTable)(this.Table)); }

            public int lngPKCompanyFourWeek {
                get {
                    try { return ((int)(this[this.tabletblCompanyFourWeek.lngPKCompanyFourWeekColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyFourWeek' in table 'tblCompanyFourWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyFourWeek.lngPKCompanyFourWeekColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyFourWeek.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyFourWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyFourWeek.lngFKCompanyColumn] = value; }
            }

            public int lngWeekNumber {
                get {
                    try { return ((int)(this[this.tabletblCompanyFourWeek.lngWeekNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNumber' in table 'tblCompanyFourWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyFourWeek.lngWeekNumberColumn] = value; }
            }

            public global::System.DateTime dtmWeekStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyFourWeek.dtmWeekStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWeekStartDate' in table 'tblCompanyFourWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyFourWeek.dtmWeekStartDateColumn] = value; }
            }

            public global::System.DateTime dtmWeekEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyFourWeek.dtmWeekEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWeekEndDate' in table 'tblCompanyFourWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyFourWeek.dtmWeekEndDateColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyFourWeek.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblCompanyFourWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyFourWeek.dtmPayDateColumn] = value; }
            }
        }
    }
}
