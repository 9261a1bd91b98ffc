// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyWeek : global::System.Data.DataSet {
        private tblCompanyWeekDataTable tabletblCompanyWeek;

        public dstCompanyWeek() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyWeekDataTable tblCompanyWeek { get { return this.tabletblCompanyWeek; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyWeek cln = ((dstCompanyWeek)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyWeek = ((tblCompanyWeekDataTable)(base.Tables["tblCompanyWeek"]));
            if ((this.tabletblCompanyWeek != null)) {
                this.tabletblCompanyWeek.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyWeek";
            this.tabletblCompanyWeek = new tblCompanyWeekDataTable();
            base.Tables.Add(this.tabletblCompanyWeek);
        }

        public partial class tblCompanyWeekDataTable : global::System.Data.TypedTableBase<tblCompanyWeekRow> {
            private global::System.Data.DataColumn columnlngPKCompanyWeek;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngWeekNumber;
            private global::System.Data.DataColumn columndtmWeekStartDate;
            private global::System.Data.DataColumn columndtmWeekEndDate;
            private global::System.Data.DataColumn columndtmPayDate;

            public tblCompanyWeekDataTable() {
                this.TableName = "tblCompanyWeek";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyWeekColumn { get { return this.columnlngPKCompanyWeek; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngWeekNumberColumn { get { return this.columnlngWeekNumber; } }
            public global::System.Data.DataColumn dtmWeekStartDateColumn { get { return this.columndtmWeekStartDate; } }
            public global::System.Data.DataColumn dtmWeekEndDateColumn { get { return this.columndtmWeekEndDate; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyWeekRow this[int index] { get { return ((tblCompanyWeekRow)(this.Rows[index])); } }

            public void AddtblCompanyWeekRow(tblCompanyWeekRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyWeekDataTable cln = ((tblCompanyWeekDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyWeekDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyWeek = base.Columns["lngPKCompanyWeek"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngWeekNumber = base.Columns["lngWeekNumber"];
                this.columndtmWeekStartDate = base.Columns["dtmWeekStartDate"];
                this.columndtmWeekEndDate = base.Columns["dtmWeekEndDate"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
            }

            private void InitClass() {
                this.columnlngPKCompanyWeek = new global::System.Data.DataColumn("lngPKCompanyWeek", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyWeek);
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

            public tblCompanyWeekRow NewtblCompanyWeekRow() { return ((tblCompanyWeekRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyWeekRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyWeekRow); }
        }

        public partial class tblCompanyWeekRow : global::System.Data.DataRow {
            private tblCompanyWeekDataTable tabletblCompanyWeek;

            internal tblCompanyWeekRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyWeek = ((tblCompanyWeekDataTable)(this.Table)); }

            public int lngPKCompanyWeek {
                get {
                    try { return ((int)(this[this.tabletblCompanyWeek.lngPKCompanyWeekColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyWeek' in table 'tblCompanyWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyWeek.lngPKCompanyWeekColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyWeek.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyWeek.lngFKCompanyColumn] = value; }
            }

            public int lngWeekNumber {
                get {
                    try { return ((int)(this[this.tabletblCompanyWeek.lngWeekNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNumber' in table 'tblCompanyWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyWeek.lngWeekNumberColumn] = value; }
            }

            public global::System.DateTime dtmWeekStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyWeek.dtmWeekStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWeekStartDate' in table 'tblCompanyWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyWeek.dtmWeekStartDateColumn] = value; }
            }

            public global::System.DateTime dtmWeekEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyWeek.dtmWeekEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmWeekEndDate' in table 'tblCompanyWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyWeek.dtmWeekEndDateColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyWeek.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblCompanyWeek' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyWeek.dtmPayDateColumn] = value; }
            }
        }
    }
}
