// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPaySick : global::System.Data.DataSet {
        private tblPaySickDataTable tabletblPaySick;

        public dstPaySick() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPaySickDataTable tblPaySick { get { return this.tabletblPaySick; } }

        public override global::System.Data.DataSet Clone() {
            dstPaySick cln = ((dstPaySick)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPaySick = ((tblPaySickDataTable)(base.Tables["tblPaySick"]));
            if ((this.tabletblPaySick != null)) {
                this.tabletblPaySick.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPaySick";
            this.tabletblPaySick = new tblPaySickDataTable();
            base.Tables.Add(this.tabletblPaySick);
        }

        public partial class tblPaySickDataTable : global::System.Data.TypedTableBase<tblPaySickRow> {
            private global::System.Data.DataColumn columnlngPKPaySick;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndtmSickStartDate;
            private global::System.Data.DataColumn columndtmSickEndDate;
            private global::System.Data.DataColumn columnlngSickHours;
            private global::System.Data.DataColumn columndtmStartPIW;
            private global::System.Data.DataColumn columndtmEndPIW;
            private global::System.Data.DataColumn columndblSSPDue;
            private global::System.Data.DataColumn columnblnSSPNotDue;
            private global::System.Data.DataColumn columnstrSSPNotDueReason;
            private global::System.Data.DataColumn columnlngQualifyingDays;
            private global::System.Data.DataColumn columndblAverageWeeklyEarnings;
            private global::System.Data.DataColumn columndblTotalNumberOfWeeks;
            private global::System.Data.DataColumn columnlngWaitingDays;
            private global::System.Data.DataColumn columnlngTotalWaitingDays;

            public tblPaySickDataTable() {
                this.TableName = "tblPaySick";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaySickColumn { get { return this.columnlngPKPaySick; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dtmSickStartDateColumn { get { return this.columndtmSickStartDate; } }
            public global::System.Data.DataColumn dtmSickEndDateColumn { get { return this.columndtmSickEndDate; } }
            public global::System.Data.DataColumn lngSickHoursColumn { get { return this.columnlngSickHours; } }
            public global::System.Data.DataColumn dtmStartPIWColumn { get { return this.columndtmStartPIW; } }
            public global::System.Data.DataColumn dtmEndPIWColumn { get { return this.columndtmEndPIW; } }
            public global::System.Data.DataColumn dblSSPDueColumn { get { return this.columndblSSPDue; } }
            public global::System.Data.DataColumn blnSSPNotDueColumn { get { return this.columnblnSSPNotDue; } }
            public global::System.Data.DataColumn strSSPNotDueReasonColumn { get { return this.columnstrSSPNotDueReason; } }
            public global::System.Data.DataColumn lngQualifyingDaysColumn { get { return this.columnlngQualifyingDays; } }
            public global::System.Data.DataColumn dblAverageWeeklyEarningsColumn { get { return this.columndblAverageWeeklyEarnings; } }
            public global::System.Data.DataColumn dblTotalNumberOfWeeksColumn { get { return this.columndblTotalNumberOfWeeks; } }
            public global::System.Data.DataColumn lngWaitingDaysColumn { get { return this.columnlngWaitingDays; } }
            public global::System.Data.DataColumn lngTotalWaitingDaysColumn { get { return this.columnlngTotalWaitingDays; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPaySickRow this[int index] { get { return ((tblPaySickRow)(this.Rows[index])); } }

            public void AddtblPaySickRow(tblPaySickRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPaySickDataTable cln = ((tblPaySickDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPaySickDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaySick = base.Columns["lngPKPaySick"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndtmSickStartDate = base.Columns["dtmSickStartDate"];
                this.columndtmSickEndDate = base.Columns["dtmSickEndDate"];
                this.columnlngSickHours = base.Columns["lngSickHours"];
                this.columndtmStartPIW = base.Columns["dtmStartPIW"];
                this.columndtmEndPIW = base.Columns["dtmEndPIW"];
                this.columndblSSPDue = base.Columns["dblSSPDue"];
                this.columnblnSSPNotDue = base.Columns["blnSSPNotDue"];
                this.columnstrSSPNotDueReason = base.Columns["strSSPNotDueReason"];
                this.columnlngQualifyingDays = base.Columns["lngQualifyingDays"];
                this.columndblAverageWeeklyEarnings = base.Columns["dblAverageWeeklyEarnings"];
                this.columndblTotalNumberOfWeeks = base.Columns["dblTotalNumberOfWeeks"];
                this.columnlngWaitingDays = base.Columns["lngWaitingDays"];
                this.columnlngTotalWaitingDays = base.Columns["lngTotalWaitingDays"];
            }

            private void InitClass() {
                this.columnlngPKPaySick = new global::System.Data.DataColumn("lngPKPaySick", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaySick);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndtmSickStartDate = new global::System.Data.DataColumn("dtmSickStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSickStartDate);
                this.columndtmSickEndDate = new global::System.Data.DataColumn("dtmSickEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSickEndDate);
                this.columnlngSickHours = new global::System.Data.DataColumn("lngSickHours", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSickHours);
                this.columndtmStartPIW = new global::System.Data.DataColumn("dtmStartPIW", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartPIW);
                this.columndtmEndPIW = new global::System.Data.DataColumn("dtmEndPIW", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEndPIW);
                this.columndblSSPDue = new global::System.Data.DataColumn("dblSSPDue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSPDue);
                this.columnblnSSPNotDue = new global::System.Data.DataColumn("blnSSPNotDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSSPNotDue);
                this.columnstrSSPNotDueReason = new global::System.Data.DataColumn("strSSPNotDueReason", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSSPNotDueReason);
                this.columnlngQualifyingDays = new global::System.Data.DataColumn("lngQualifyingDays", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngQualifyingDays);
                this.columndblAverageWeeklyEarnings = new global::System.Data.DataColumn("dblAverageWeeklyEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAverageWeeklyEarnings);
                this.columndblTotalNumberOfWeeks = new global::System.Data.DataColumn("dblTotalNumberOfWeeks", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTotalNumberOfWeeks);
                this.columnlngWaitingDays = new global::System.Data.DataColumn("lngWaitingDays", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWaitingDays);
                this.columnlngTotalWaitingDays = new global::System.Data.DataColumn("lngTotalWaitingDays", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTotalWaitingDays);
            }

            public tblPaySickRow NewtblPaySickRow() { return ((tblPaySickRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPaySickRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPaySickRow); }
        }

        public partial class tblPaySickRow : global::System.Data.DataRow {
            private tblPaySickDataTable tabletblPaySick;

            internal tblPaySickRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPaySick = ((tblPaySickDataTable)(this.Table)); }

            public int lngPKPaySick {
                get {
                    try { return ((int)(this[this.tabletblPaySick.lngPKPaySickColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaySick' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.lngPKPaySickColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPaySick.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.lngFKPayColumn] = value; }
            }

            public global::System.DateTime dtmSickStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySick.dtmSickStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSickStartDate' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.dtmSickStartDateColumn] = value; }
            }

            public global::System.DateTime dtmSickEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySick.dtmSickEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSickEndDate' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.dtmSickEndDateColumn] = value; }
            }

            public int lngSickHours {
                get {
                    try { return ((int)(this[this.tabletblPaySick.lngSickHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSickHours' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.lngSickHoursColumn] = value; }
            }

            public global::System.DateTime dtmStartPIW {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySick.dtmStartPIWColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartPIW' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.dtmStartPIWColumn] = value; }
            }

            public global::System.DateTime dtmEndPIW {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySick.dtmEndPIWColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEndPIW' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.dtmEndPIWColumn] = value; }
            }

            public double dblSSPDue {
                get {
                    try { return ((double)(this[this.tabletblPaySick.dblSSPDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSPDue' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.dblSSPDueColumn] = value; }
            }

            public bool blnSSPNotDue {
                get {
                    try { return ((bool)(this[this.tabletblPaySick.blnSSPNotDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSSPNotDue' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.blnSSPNotDueColumn] = value; }
            }

            public string strSSPNotDueReason {
                get {
                    try { return ((string)(this[this.tabletblPaySick.strSSPNotDueReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSSPNotDueReason' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.strSSPNotDueReasonColumn] = value; }
            }

            public int lngQualifyingDays {
                get {
                    try { return ((int)(this[this.tabletblPaySick.lngQualifyingDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngQualifyingDays' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.lngQualifyingDaysColumn] = value; }
            }

            public double dblAverageWeeklyEarnings {
                get {
                    try { return ((double)(this[this.tabletblPaySick.dblAverageWeeklyEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAverageWeeklyEarnings' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.dblAverageWeeklyEarningsColumn] = value; }
            }

            public double dblTotalNumberOfWeeks {
                get {
                    try { return ((double)(this[this.tabletblPaySick.dblTotalNumberOfWeeksColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTotalNumberOfWeeks' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.dblTotalNumberOfWeeksColumn] = value; }
            }

            public int lngWaitingDays {
                get {
                    try { return ((int)(this[this.tabletblPaySick.lngWaitingDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWaitingDays' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.lngWaitingDaysColumn] = value; }
            }

            public int lngTotalWaitingDays {
                get {
                    try { return ((int)(this[this.tabletblPaySick.lngTotalWaitingDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTotalWaitingDays' in table 'tblPaySick' is DBNull.", e); }
                }
                set { this[this.tabletblPaySick.lngTotalWaitingDaysColumn] = value; }
            }
        }
    }
}
