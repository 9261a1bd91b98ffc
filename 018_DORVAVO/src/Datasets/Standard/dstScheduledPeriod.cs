// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstScheduledPeriod : global::System.Data.DataSet {
        private tblScheduledPeriodDataTable tabletblScheduledPeriod;

        public dstScheduledPeriod() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblScheduledPeriodDataTable tblScheduledPeriod { get { return this.tabletblScheduledPeriod; } }

        public override global::System.Data.DataSet Clone() {
            dstScheduledPeriod cln = ((dstScheduledPeriod)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblScheduledPeriod = ((tblScheduledPeriodDataTable)(base.Tables["tblScheduledPeriod"]));
            if ((this.tabletblScheduledPeriod != null)) {
                this.tabletblScheduledPeriod.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstScheduledPeriod";
            this.tabletblScheduledPeriod = new tblScheduledPeriodDataTable();
            base.Tables.Add(this.tabletblScheduledPeriod);
        }

        public partial class tblScheduledPeriodDataTable : global::System.Data.TypedTableBase<tblScheduledPeriodRow> {
            private global::System.Data.DataColumn columnlngPKScheduledPeriod;
            private global::System.Data.DataColumn columnlngFKResourceSchedule;
            private global::System.Data.DataColumn columndtmStartTime;
            private global::System.Data.DataColumn columndtmEndTime;

            public tblScheduledPeriodDataTable() {
                this.TableName = "tblScheduledPeriod";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKScheduledPeriodColumn { get { return this.columnlngPKScheduledPeriod; } }
            public global::System.Data.DataColumn lngFKResourceScheduleColumn { get { return this.columnlngFKResourceSchedule; } }
            public global::System.Data.DataColumn dtmStartTimeColumn { get { return this.columndtmStartTime; } }
            public global::System.Data.DataColumn dtmEndTimeColumn { get { return this.columndtmEndTime; } }

            public int Count { get { return this.Rows.Count; } }

            public tblScheduledPeriodRow this[int index] { get { return ((tblScheduledPeriodRow)(this.Rows[index])); } }

            public void AddtblScheduledPeriodRow(tblScheduledPeriodRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblScheduledPeriodDataTable cln = ((tblScheduledPeriodDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblScheduledPeriodDataTable(); }

            internal void InitVars() {
                this.columnlngPKScheduledPeriod = base.Columns["lngPKScheduledPeriod"];
                this.columnlngFKResourceSchedule = base.Columns["lngFKResourceSchedule"];
                this.columndtmStartTime = base.Columns["dtmStartTime"];
                this.columndtmEndTime = base.Columns["dtmEndTime"];
            }

            private void InitClass() {
                this.columnlngPKScheduledPeriod = new global::System.Data.DataColumn("lngPKScheduledPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKScheduledPeriod);
                this.columnlngFKResourceSchedule = new global::System.Data.DataColumn("lngFKResourceSchedule", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKResourceSchedule);
                this.columndtmStartTime = new global::System.Data.DataColumn("dtmStartTime", typeof(global::System.TimeSpan), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartTime);
                this.columndtmEndTime = new global::System.Data.DataColumn("dtmEndTime", typeof(global::System.TimeSpan), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEndTime);
            }

            public tblScheduledPeriodRow NewtblScheduledPeriodRow() { return ((tblScheduledPeriodRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblScheduledPeriodRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblScheduledPeriodRow); }
        }

        public partial class tblScheduledPeriodRow : global::System.Data.DataRow {
            private tblScheduledPeriodDataTable tabletblScheduledPeriod;

            internal tblScheduledPeriodRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblScheduledPeriod = ((tblScheduledPeriodDataTable)(this.Table)); }

            public int lngPKScheduledPeriod {
                get {
                    try { return ((int)(this[this.tabletblScheduledPeriod.lngPKScheduledPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKScheduledPeriod' in table 'tblScheduledPeriod' is DBNull.", e); }
                }
                set { this[this.tabletblScheduledPeriod.lngPKScheduledPeriodColumn] = value; }
            }

            public int lngFKResourceSchedule {
                get {
                    try { return ((int)(this[this.tabletblScheduledPeriod.lngFKResourceScheduleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKResourceSchedule' in table 'tblScheduledPeriod' is DBNull.", e); }
                }
                set { this[this.tabletblScheduledPeriod.lngFKResourceScheduleColumn] = value; }
            }

            public global::System.TimeSpan dtmStartTime {
                get {
                    try { return ((global::System.TimeSpan)(this[this.tabletblScheduledPeriod.dtmStartTimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartTime' in table 'tblScheduledPeriod' is DBNull.", e); }
                }
                set { this[this.tabletblScheduledPeriod.dtmStartTimeColumn] = value; }
            }

            public global::System.TimeSpan dtmEndTime {
                get {
                    try { return ((global::System.TimeSpan)(this[this.tabletblScheduledPeriod.dtmEndTimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEndTime' in table 'tblScheduledPeriod' is DBNull.", e); }
                }
                set { this[this.tabletblScheduledPeriod.dtmEndTimeColumn] = value; }
            }
        }
    }
}
