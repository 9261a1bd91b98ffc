// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeHoliday : global::System.Data.DataSet {
        private tblEmployeeHolidayDataTable tabletblEmployeeHoliday;

        public dstEmployeeHoliday() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeHolidayDataTable tblEmployeeHoliday { get { return this.tabletblEmployeeHoliday; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeHoliday cln = ((dstEmployeeHoliday)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeHoliday = ((tblEmployeeHolidayDataTable)(base.Tables["tblEmployeeHoliday"]));
            if ((this.tabletblEmployeeHoliday != null)) {
                this.tabletblEmployeeHoliday.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeHoliday";
            this.tabletblEmployeeHoliday = new tblEmployeeHolidayDataTable();
            base.Tables.Add(this.tabletblEmployeeHoliday);
        }

        public partial class tblEmployeeHolidayDataTable : global::System.Data.TypedTableBase<tblEmployeeHolidayRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeHoliday;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngenmAbsenceType;
            private global::System.Data.DataColumn columndtmStartDate;
            private global::System.Data.DataColumn columndtmEndDate;
            private global::System.Data.DataColumn columndblHolidayTaken;
            private global::System.Data.DataColumn columndblHolidayHoursTaken;
            private global::System.Data.DataColumn columndblHolidayPayCreditsTaken;
            private global::System.Data.DataColumn columndblActualHolidayPayCreditsTaken;

            public tblEmployeeHolidayDataTable() {
                this.TableName = "tblEmployeeHoliday";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeHolidayColumn { get { return this.columnlngPKEmployeeHoliday; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngenmAbsenceTypeColumn { get { return this.columnlngenmAbsenceType; } }
            public global::System.Data.DataColumn dtmStartDateColumn { get { return this.columndtmStartDate; } }
            public global::System.Data.DataColumn dtmEndDateColumn { get { return this.columndtmEndDate; } }
            public global::System.Data.DataColumn dblHolidayTakenColumn { get { return this.columndblHolidayTaken; } }
            public global::System.Data.DataColumn dblHolidayHoursTakenColumn { get { return this.columndblHolidayHoursTaken; } }
            public global::System.Data.DataColumn dblHolidayPayCreditsTakenColumn { get { return this.columndblHolidayPayCreditsTaken; } }
            public global::System.Data.DataColumn dblActualHolidayPayCreditsTakenColumn { get { return this.columndblActualHolidayPayCreditsTaken; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeHolidayRow this[int index] { get { return ((tblEmployeeHolidayRow)(this.Rows[index])); } }

            public void AddtblEmployeeHolidayRow(tblEmployeeHolidayRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeHolidayDataTable cln = ((tblEmployeeHolidayDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeHolidayDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeHoliday = base.Columns["lngPKEmployeeHoliday"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngenmAbsenceType = base.Columns["lngenmAbsenceType"];
                this.columndtmStartDate = base.Columns["dtmStartDate"];
                this.columndtmEndDate = base.Columns["dtmEndDate"];
                this.columndblHolidayTaken = base.Columns["dblHolidayTaken"];
                this.columndblHolidayHoursTaken = base.Columns["dblHolidayHoursTaken"];
                this.columndblHolidayPayCreditsTaken = base.Columns["dblHolidayPayCreditsTaken"];
                this.columndblActualHolidayPayCreditsTaken = base.Columns["dblActualHolidayPayCreditsTaken"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeHoliday = new global::System.Data.DataColumn("lngPKEmployeeHoliday", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeHoliday);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngenmAbsenceType = new global::System.Data.DataColumn("lngenmAbsenceType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAbsenceType);
                this.columndtmStartDate = new global::System.Data.DataColumn("dtmStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartDate);
                this.columndtmEndDate = new global::System.Data.DataColumn("dtmEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEndDate);
                this.columndblHolidayTaken = new global::System.Data.DataColumn("dblHolidayTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayTaken);
                this.columndblHolidayHoursTaken = new global::System.Data.DataColumn("dblHolidayHoursTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayHoursTaken);
                this.columndblHolidayPayCreditsTaken = new global::System.Data.DataColumn("dblHolidayPayCreditsTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayPayCreditsTaken);
                this.columndblActualHolidayPayCreditsTaken = new global::System.Data.DataColumn("dblActualHolidayPayCreditsTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblActualHolidayPayCreditsTaken);
            }

            public tblEmployeeHolidayRow NewtblEmployeeHolidayRow() { return ((tblEmployeeHolidayRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeHolidayRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeHolidayRow); }
        }

        public partial class tblEmployeeHolidayRow : global::System.Data.DataRow {
            private tblEmployeeHolidayDataTable tabletblEmployeeHoliday;

            internal tblEmployeeHolidayRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeHoliday = ((tblEmployeeHolidayDataTable)(this.Table)); }

            public int lngPKEmployeeHoliday {
                get {
                    try { return ((int)(this[this.tabletblEmployeeHoliday.lngPKEmployeeHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeHoliday' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.lngPKEmployeeHolidayColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeHoliday.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.lngFKEmployeeColumn] = value; }
            }

            public int lngenmAbsenceType {
                get {
                    try { return ((int)(this[this.tabletblEmployeeHoliday.lngenmAbsenceTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAbsenceType' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.lngenmAbsenceTypeColumn] = value; }
            }

            public global::System.DateTime dtmStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeHoliday.dtmStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartDate' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.dtmStartDateColumn] = value; }
            }

            public global::System.DateTime dtmEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeHoliday.dtmEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEndDate' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.dtmEndDateColumn] = value; }
            }

            public double dblHolidayTaken {
                get {
                    try { return ((double)(this[this.tabletblEmployeeHoliday.dblHolidayTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayTaken' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.dblHolidayTakenColumn] = value; }
            }

            public double dblHolidayHoursTaken {
                get {
                    try { return ((double)(this[this.tabletblEmployeeHoliday.dblHolidayHoursTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayHoursTaken' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.dblHolidayHoursTakenColumn] = value; }
            }

            public double dblHolidayPayCreditsTaken {
                get {
                    try { return ((double)(this[this.tabletblEmployeeHoliday.dblHolidayPayCreditsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayPayCreditsTaken' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.dblHolidayPayCreditsTakenColumn] = value; }
            }

            public double dblActualHolidayPayCreditsTaken {
                get {
                    try { return ((double)(this[this.tabletblEmployeeHoliday.dblActualHolidayPayCreditsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblActualHolidayPayCreditsTaken' in table 'tblEmployeeHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeHoliday.dblActualHolidayPayCreditsTakenColumn] = value; }
            }
        }
    }
}
