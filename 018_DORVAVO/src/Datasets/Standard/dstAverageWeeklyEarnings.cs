// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAverageWeeklyEarnings : global::System.Data.DataSet {
        private tblAverageWeeklyEarningsDataTable tabletblAverageWeeklyEarnings;

        public dstAverageWeeklyEarnings() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAverageWeeklyEarningsDataTable tblAverageWeeklyEarnings { get { return this.tabletblAverageWeeklyEarnings; } }

        public override global::System.Data.DataSet Clone() {
            dstAverageWeeklyEarnings cln = ((dstAverageWeeklyEarnings)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAverageWeeklyEarnings = ((tblAverageWeeklyEarningsDataTable)(base.Tables["tblAverageWeeklyEarnings"]));
            if ((this.tabletblAverageWeeklyEarnings != null)) {
                this.tabletblAverageWeeklyEarnings.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAverageWeeklyEarnings";
            this.tabletblAverageWeeklyEarnings = new tblAverageWeeklyEarningsDataTable();
            base.Tables.Add(this.tabletblAverageWeeklyEarnings);
        }

        public partial class tblAverageWeeklyEarningsDataTable : global::System.Data.TypedTableBase<tblAverageWeeklyEarningsRow> {
            private global::System.Data.DataColumn columnlngPKAverageWeeklyEarnings;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columndtmPayslipDate;
            private global::System.Data.DataColumn columndblGrossPay;

            public tblAverageWeeklyEarningsDataTable() {
                this.TableName = "tblAverageWeeklyEarnings";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAverageWeeklyEarningsColumn { get { return this.columnlngPKAverageWeeklyEarnings; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn dtmPayslipDateColumn { get { return this.columndtmPayslipDate; } }
            public global::System.Data.DataColumn dblGrossPayColumn { get { return this.columndblGrossPay; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAverageWeeklyEarningsRow this[int index] { get { return ((tblAverageWeeklyEarningsRow)(this.Rows[index])); } }

            public void AddtblAverageWeeklyEarningsRow(tblAverageWeeklyEarningsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAverageWeeklyEarningsDataTable cln = ((tblAverageWeeklyEarningsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAverageWeeklyEarningsDataTable(); }

            internal void InitVars() {
                this.columnlngPKAverageWeeklyEarnings = base.Columns["lngPKAverageWeeklyEarnings"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columndtmPayslipDate = base.Columns["dtmPayslipDate"];
                this.columndblGrossPay = base.Columns["dblGrossPay"];
            }

            private void InitClass() {
                this.columnlngPKAverageWeeklyEarnings = new global::System.Data.DataColumn("lngPKAverageWeeklyEarnings", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAverageWeeklyEarnings);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columndtmPayslipDate = new global::System.Data.DataColumn("dtmPayslipDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayslipDate);
                this.columndblGrossPay = new global::System.Data.DataColumn("dblGrossPay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblGrossPay);
            }

            public tblAverageWeeklyEarningsRow NewtblAverageWeeklyEarningsRow() { return ((tblAverageWeeklyEarningsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAverageWeeklyEarningsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAverageWeeklyEarningsRow); }
        }

        public partial class tblAverageWeeklyEarningsRow : global::System.Data.DataRow {
            private tblAverageWeeklyEarningsDataTable tabletblAverageWeeklyEarnings;

            internal tblAverageWeeklyEarningsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAverageWeeklyEarnings = ((tblAverageWeeklyEarningsDataTable)(this.Table)); }

            public int lngPKAverageWeeklyEarnings {
                get {
                    try { return ((int)(this[this.tabletblAverageWeeklyEarnings.lngPKAverageWeeklyEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAverageWeeklyEarnings' in table 'tblAverageWeeklyEarnings' is DBNull.", e); }
                }
                set { this[this.tabletblAverageWeeklyEarnings.lngPKAverageWeeklyEarningsColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblAverageWeeklyEarnings.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblAverageWeeklyEarnings' is DBNull.", e); }
                }
                set { this[this.tabletblAverageWeeklyEarnings.lngFKEmployeeColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblAverageWeeklyEarnings.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblAverageWeeklyEarnings' is DBNull.", e); }
                }
                set { this[this.tabletblAverageWeeklyEarnings.lngFKUserColumn] = value; }
            }

            public global::System.DateTime dtmPayslipDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAverageWeeklyEarnings.dtmPayslipDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayslipDate' in table 'tblAverageWeeklyEarnings' is DBNull.", e); }
                }
                set { this[this.tabletblAverageWeeklyEarnings.dtmPayslipDateColumn] = value; }
            }

            public double dblGrossPay {
                get {
                    try { return ((double)(this[this.tabletblAverageWeeklyEarnings.dblGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGrossPay' in table 'tblAverageWeeklyEarnings' is DBNull.", e); }
                }
                set { this[this.tabletblAverageWeeklyEarnings.dblGrossPayColumn] = value; }
            }
        }
    }
}
