// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayHistory : global::System.Data.DataSet {
        private tblPayHistoryDataTable tabletblPayHistory;

        public dstPayHistory() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayHistoryDataTable tblPayHistory { get { return this.tabletblPayHistory; } }

        public override global::System.Data.DataSet Clone() {
            dstPayHistory cln = ((dstPayHistory)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayHistory = ((tblPayHistoryDataTable)(base.Tables["tblPayHistory"]));
            if ((this.tabletblPayHistory != null)) {
                this.tabletblPayHistory.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayHistory";
            this.tabletblPayHistory = new tblPayHistoryDataTable();
            base.Tables.Add(this.tabletblPayHistory);
        }

        public partial class tblPayHistoryDataTable : global::System.Data.TypedTableBase<tblPayHistoryRow> {
            private global::System.Data.DataColumn columnlngPKPayHistory;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKPayFrequency;
            private global::System.Data.DataColumn columndtmStartDate;
            private global::System.Data.DataColumn columnblnSalaried;
            private global::System.Data.DataColumn columndblPayRate;
            private global::System.Data.DataColumn columndblStdHours;
            private global::System.Data.DataColumn columndblSalary;
            private global::System.Data.DataColumn columnlngCalculationType;

            public tblPayHistoryDataTable() {
                this.TableName = "tblPayHistory";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayHistoryColumn { get { return this.columnlngPKPayHistory; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKPayFrequencyColumn { get { return this.columnlngFKPayFrequency; } }
            public global::System.Data.DataColumn dtmStartDateColumn { get { return this.columndtmStartDate; } }
            public global::System.Data.DataColumn blnSalariedColumn { get { return this.columnblnSalaried; } }
            public global::System.Data.DataColumn dblPayRateColumn { get { return this.columndblPayRate; } }
            public global::System.Data.DataColumn dblStdHoursColumn { get { return this.columndblStdHours; } }
            public global::System.Data.DataColumn dblSalaryColumn { get { return this.columndblSalary; } }
            public global::System.Data.DataColumn lngCalculationTypeColumn { get { return this.columnlngCalculationType; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayHistoryRow this[int index] { get { return ((tblPayHistoryRow)(this.Rows[index])); } }

            public void AddtblPayHistoryRow(tblPayHistoryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayHistoryDataTable cln = ((tblPayHistoryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayHistoryDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayHistory = base.Columns["lngPKPayHistory"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKPayFrequency = base.Columns["lngFKPayFrequency"];
                this.columndtmStartDate = base.Columns["dtmStartDate"];
                this.columnblnSalaried = base.Columns["blnSalaried"];
                this.columndblPayRate = base.Columns["dblPayRate"];
                this.columndblStdHours = base.Columns["dblStdHours"];
                this.columndblSalary = base.Columns["dblSalary"];
                this.columnlngCalculationType = base.Columns["lngCalculationType"];
            }

            private void InitClass() {
                this.columnlngPKPayHistory = new global::System.Data.DataColumn("lngPKPayHistory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayHistory);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKPayFrequency = new global::System.Data.DataColumn("lngFKPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPayFrequency);
                this.columndtmStartDate = new global::System.Data.DataColumn("dtmStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartDate);
                this.columnblnSalaried = new global::System.Data.DataColumn("blnSalaried", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaried);
                this.columndblPayRate = new global::System.Data.DataColumn("dblPayRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPayRate);
                this.columndblStdHours = new global::System.Data.DataColumn("dblStdHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblStdHours);
                this.columndblSalary = new global::System.Data.DataColumn("dblSalary", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSalary);
                this.columnlngCalculationType = new global::System.Data.DataColumn("lngCalculationType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCalculationType);
            }

            public tblPayHistoryRow NewtblPayHistoryRow() { return ((tblPayHistoryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayHistoryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayHistoryRow); }
        }

        public partial class tblPayHistoryRow : global::System.Data.DataRow {
            private tblPayHistoryDataTable tabletblPayHistory;

            internal tblPayHistoryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayHistory = ((tblPayHistoryDataTable)(this.Table)); }

            public int lngPKPayHistory {
                get {
                    try { return ((int)(this[this.tabletblPayHistory.lngPKPayHistoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayHistory' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.lngPKPayHistoryColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPayHistory.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.lngFKEmployeeColumn] = value; }
            }

            public int lngFKPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblPayHistory.lngFKPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayFrequency' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.lngFKPayFrequencyColumn] = value; }
            }

            public global::System.DateTime dtmStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayHistory.dtmStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartDate' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.dtmStartDateColumn] = value; }
            }

            public bool blnSalaried {
                get {
                    try { return ((bool)(this[this.tabletblPayHistory.blnSalariedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaried' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.blnSalariedColumn] = value; }
            }

            public double dblPayRate {
                get {
                    try { return ((double)(this[this.tabletblPayHistory.dblPayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayRate' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.dblPayRateColumn] = value; }
            }

            public double dblStdHours {
                get {
                    try { return ((double)(this[this.tabletblPayHistory.dblStdHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStdHours' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.dblStdHoursColumn] = value; }
            }

            public double dblSalary {
                get {
                    try { return ((double)(this[this.tabletblPayHistory.dblSalaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSalary' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.dblSalaryColumn] = value; }
            }

            public int lngCalculationType {
                get {
                    try { return ((int)(this[this.tabletblPayHistory.lngCalculationTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCalculationType' in table 'tblPayHistory' is DBNull.", e); }
                }
                set { this[this.tabletblPayHistory.lngCalculationTypeColumn] = value; }
            }
        }
    }
}
