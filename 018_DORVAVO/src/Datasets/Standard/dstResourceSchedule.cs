// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstResourceSchedule : global::System.Data.DataSet {
        private tblResourceScheduleDataTable tabletblResourceSchedule;

        public dstResourceSchedule() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblResourceScheduleDataTable tblResourceSchedule { get { return this.tabletblResourceSchedule; } }

        public override global::System.Data.DataSet Clone() {
            dstResourceSchedule cln = ((dstResourceSchedule)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblResourceSchedule = ((tblResourceScheduleDataTable)(base.Tables["tblResourceSchedule"]));
            if ((this.tabletblResourceSchedule != null)) {
                this.tabletblResourceSchedule.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstResourceSchedule";
            this.tabletblResourceSchedule = new tblResourceScheduleDataTable();
            base.Tables.Add(this.tabletblResourceSchedule);
        }

        public partial class tblResourceScheduleDataTable : global::System.Data.TypedTableBase<tblResourceScheduleRow> {
            private global::System.Data.DataColumn columnlngPKResourceSchedule;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngenmDay;
            private global::System.Data.DataColumn columndtmEffectiveDate;

            public tblResourceScheduleDataTable() {
                this.TableName = "tblResourceSchedule";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKResourceScheduleColumn { get { return this.columnlngPKResourceSchedule; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngenmDayColumn { get { return this.columnlngenmDay; } }
            public global::System.Data.DataColumn dtmEffectiveDateColumn { get { return this.columndtmEffectiveDate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblResourceScheduleRow this[int index] { get { return ((tblResourceScheduleRow)(this.Rows[index])); } }

            public void AddtblResourceScheduleRow(tblResourceScheduleRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblResourceScheduleDataTable cln = ((tblResourceScheduleDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblResourceScheduleDataTable(); }

            internal void InitVars() {
                this.columnlngPKResourceSchedule = base.Columns["lngPKResourceSchedule"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngenmDay = base.Columns["lngenmDay"];
                this.columndtmEffectiveDate = base.Columns["dtmEffectiveDate"];
            }

            private void InitClass() {
                this.columnlngPKResourceSchedule = new global::System.Data.DataColumn("lngPKResourceSchedule", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKResourceSchedule);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngenmDay = new global::System.Data.DataColumn("lngenmDay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmDay);
                this.columndtmEffectiveDate = new global::System.Data.DataColumn("dtmEffectiveDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEffectiveDate);
            }

            public tblResourceScheduleRow NewtblResourceScheduleRow() { return ((tblResourceScheduleRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblResourceScheduleRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblResourceScheduleRow); }
        }

        public partial class tblResourceScheduleRow : global::System.Data.DataRow {
            private tblResourceScheduleDataTable tabletblResourceSchedule;

            internal tblResourceScheduleRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblResourceSchedule = ((tblResourceScheduleDataTable)(this.Table)); }

            public int lngPKResourceSchedule {
                get {
                    try { return ((int)(this[this.tabletblResourceSchedule.lngPKResourceScheduleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKResourceSchedule' in table 'tblResourceSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblResourceSchedule.lngPKResourceScheduleColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblResourceSchedule.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblResourceSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblResourceSchedule.lngFKUserColumn] = value; }
            }

            public int lngenmDay {
                get {
                    try { return ((int)(this[this.tabletblResourceSchedule.lngenmDayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmDay' in table 'tblResourceSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblResourceSchedule.lngenmDayColumn] = value; }
            }

            public global::System.DateTime dtmEffectiveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblResourceSchedule.dtmEffectiveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEffectiveDate' in table 'tblResourceSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblResourceSchedule.dtmEffectiveDateColumn] = value; }
            }
        }
    }
}
