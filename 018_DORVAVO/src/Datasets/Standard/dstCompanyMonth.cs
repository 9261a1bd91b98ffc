// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyMonth : global::System.Data.DataSet {
        private tblCompanyMonthDataTable tabletblCompanyMonth;

        public dstCompanyMonth() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyMonthDataTable tblCompanyMonth { get { return this.tabletblCompanyMonth; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyMonth cln = ((dstCompanyMonth)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyMonth = ((tblCompanyMonthDataTable)(base.Tables["tblCompanyMonth"]));
            if ((this.tabletblCompanyMonth != null)) {
                this.tabletblCompanyMonth.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyMonth";
            this.tabletblCompanyMonth = new tblCompanyMonthDataTable();
            base.Tables.Add(this.tabletblCompanyMonth);
        }

        public partial class tblCompanyMonthDataTable : global::System.Data.TypedTableBase<tblCompanyMonthRow> {
            private global::System.Data.DataColumn columnlngPKCompanyMonth;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngMonthNumber;
            private global::System.Data.DataColumn columndtmMonthStartDate;
            private global::System.Data.DataColumn columndtmMonthEndDate;
            private global::System.Data.DataColumn columndtmPayDate;
            private global::System.Data.DataColumn columnblnSSPRecoveryDue;

            public tblCompanyMonthDataTable() {
                this.TableName = "tblCompanyMonth";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyMonthColumn { get { return this.columnlngPKCompanyMonth; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngMonthNumberColumn { get { return this.columnlngMonthNumber; } }
            public global::System.Data.DataColumn dtmMonthStartDateColumn { get { return this.columndtmMonthStartDate; } }
            public global::System.Data.DataColumn dtmMonthEndDateColumn { get { return this.columndtmMonthEndDate; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }
            public global::System.Data.DataColumn blnSSPRecoveryDueColumn { get { return this.columnblnSSPRecoveryDue; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyMonthRow this[int index] { get { return ((tblCompanyMonthRow)(this.Rows[index])); } }

            public void AddtblCompanyMonthRow(tblCompanyMonthRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyMonthDataTable cln = ((tblCompanyMonthDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyMonthDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyMonth = base.Columns["lngPKCompanyMonth"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngMonthNumber = base.Columns["lngMonthNumber"];
                this.columndtmMonthStartDate = base.Columns["dtmMonthStartDate"];
                this.columndtmMonthEndDate = base.Columns["dtmMonthEndDate"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columnblnSSPRecoveryDue = base.Columns["blnSSPRecoveryDue"];
            }

            private void InitClass() {
                this.columnlngPKCompanyMonth = new global::System.Data.DataColumn("lngPKCompanyMonth", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyMonth);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngMonthNumber = new global::System.Data.DataColumn("lngMonthNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthNumber);
                this.columndtmMonthStartDate = new global::System.Data.DataColumn("dtmMonthStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmMonthStartDate);
                this.columndtmMonthEndDate = new global::System.Data.DataColumn("dtmMonthEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmMonthEndDate);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
                this.columnblnSSPRecoveryDue = new global::System.Data.DataColumn("blnSSPRecoveryDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSSPRecoveryDue);
            }

            public tblCompanyMonthRow NewtblCompanyMonthRow() { return ((tblCompanyMonthRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyMonthRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyMonthRow); }
        }

        public partial class tblCompanyMonthRow : global::System.Data.DataRow {
            private tblCompanyMonthDataTable tabletblCompanyMonth;

            internal tblCompanyMonthRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyMonth = ((tblCompanyMonthDataTable)(this.Table)); }

            public int lngPKCompanyMonth {
                get {
                    try { return ((int)(this[this.tabletblCompanyMonth.lngPKCompanyMonthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyMonth' in table 'tblCompanyMonth' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyMonth.lngPKCompanyMonthColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyMonth.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyMonth' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyMonth.lngFKCompanyColumn] = value; }
            }

            public int lngMonthNumber {
                get {
                    try { return ((int)(this[this.tabletblCompanyMonth.lngMonthNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthNumber' in table 'tblCompanyMonth' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyMonth.lngMonthNumberColumn] = value; }
            }

            public global::System.DateTime dtmMonthStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyMonth.dtmMonthStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmMonthStartDate' in table 'tblCompanyMonth' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyMonth.dtmMonthStartDateColumn] = value; }
            }

            public global::System.DateTime dtmMonthEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyMonth.dtmMonthEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmMonthEndDate' in table 'tblCompanyMonth' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyMonth.dtmMonthEndDateColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblCompanyMonth.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblCompanyMonth' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyMonth.dtmPayDateColumn] = value; }
            }

            public bool blnSSPRecoveryDue {
                get {
                    try { return ((bool)(this[this.tabletblCompanyMonth.blnSSPRecoveryDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSSPRecoveryDue' in table 'tblCompanyMonth' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyMonth.blnSSPRecoveryDueColumn] = value; }
            }
        }
    }
}
