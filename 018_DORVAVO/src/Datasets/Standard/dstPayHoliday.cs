// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayHoliday : global::System.Data.DataSet {
        private tblPayHolidayDataTable tabletblPayHoliday;

        public dstPayHoliday() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayHolidayDataTable tblPayHoliday { get { return this.tabletblPayHoliday; } }

        public override global::System.Data.DataSet Clone() {
            dstPayHoliday cln = ((dstPayHoliday)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayHoliday = ((tblPayHolidayDataTable)(base.Tables["tblPayHoliday"]));
            if ((this.tabletblPayHoliday != null)) {
                this.tabletblPayHoliday.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayHoliday";
            this.tabletblPayHoliday = new tblPayHolidayDataTable();
            base.Tables.Add(this.tabletblPayHoliday);
        }

        public partial class tblPayHolidayDataTable : global::System.Data.TypedTableBase<tblPayHolidayRow> {
            private global::System.Data.DataColumn columnlngPKPayHoliday;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndtmStartDate;
            private global::System.Data.DataColumn columndtmEndDate;
            private global::System.Data.DataColumn columnblnHolidayHours;
            private global::System.Data.DataColumn columndblHolsAllowance;
            private global::System.Data.DataColumn columndblHolidayTaken;
            private global::System.Data.DataColumn columndblBFHolidayTaken;
            private global::System.Data.DataColumn columndblHolidayGPPer;
            private global::System.Data.DataColumn columndblHolidayPayCreditsTaken;
            private global::System.Data.DataColumn columndblBFHolidayPayCreditsAccrued;
            private global::System.Data.DataColumn columndblBFHolidayPayCreditsTaken;
            private global::System.Data.DataColumn columndblHolidayPayCreditsAccruedThisPeriod;
            private global::System.Data.DataColumn columndblHolidayCreditsAdjustment;
            private global::System.Data.DataColumn columndblBFHolCreditsAdjustment;
            private global::System.Data.DataColumn columnblnReleaseHolCreds;
            private global::System.Data.DataColumn columnlngFKEmployeeHoliday;

            public tblPayHolidayDataTable() {
                this.TableName = "tblPayHoliday";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayHolidayColumn { get { return this.columnlngPKPayHoliday; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dtmStartDateColumn { get { return this.columndtmStartDate; } }
            public global::System.Data.DataColumn dtmEndDateColumn { get { return this.columndtmEndDate; } }
            public global::System.Data.DataColumn blnHolidayHoursColumn { get { return this.columnblnHolidayHours; } }
            public global::System.Data.DataColumn dblHolsAllowanceColumn { get { return this.columndblHolsAllowance; } }
            public global::System.Data.DataColumn dblHolidayTakenColumn { get { return this.columndblHolidayTaken; } }
            public global::System.Data.DataColumn dblBFHolidayTakenColumn { get { return this.columndblBFHolidayTaken; } }
            public global::System.Data.DataColumn dblHolidayGPPerColumn { get { return this.columndblHolidayGPPer; } }
            public global::System.Data.DataColumn dblHolidayPayCreditsTakenColumn { get { return this.columndblHolidayPayCreditsTaken; } }
            public global::System.Data.DataColumn dblBFHolidayPayCreditsAccruedColumn { get { return this.columndblBFHolidayPayCreditsAccrued; } }
            public global::System.Data.DataColumn dblBFHolidayPayCreditsTakenColumn { get { return this.columndblBFHolidayPayCreditsTaken; } }
            public global::System.Data.DataColumn dblHolidayPayCreditsAccruedThisPeriodColumn { get { return this.columndblHolidayPayCreditsAccruedThisPeriod; } }
            public global::System.Data.DataColumn dblHolidayCreditsAdjustmentColumn { get { return this.columndblHolidayCreditsAdjustment; } }
            public global::System.Data.DataColumn dblBFHolCreditsAdjustmentColumn { get { return this.columndblBFHolCreditsAdjustment; } }
            public global::System.Data.DataColumn blnReleaseHolCredsColumn { get { return this.columnblnReleaseHolCreds; } }
            public global::System.Data.DataColumn lngFKEmployeeHolidayColumn { get { return this.columnlngFKEmployeeHoliday; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayHolidayRow this[int index] { get { return ((tblPayHolidayRow)(this.Rows[index])); } }

            public void AddtblPayHolidayRow(tblPayHolidayRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayHolidayDataTable cln = ((tblPayHolidayDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayHolidayDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayHoliday = base.Columns["lngPKPayHoliday"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndtmStartDate = base.Columns["dtmStartDate"];
                this.columndtmEndDate = base.Columns["dtmEndDate"];
                this.columnblnHolidayHours = base.Columns["blnHolidayHours"];
                this.columndblHolsAllowance = base.Columns["dblHolsAllowance"];
                this.columndblHolidayTaken = base.Columns["dblHolidayTaken"];
                this.columndblBFHolidayTaken = base.Columns["dblBFHolidayTaken"];
                this.columndblHolidayGPPer = base.Columns["dblHolidayGPPer"];
                this.columndblHolidayPayCreditsTaken = base.Columns["dblHolidayPayCreditsTaken"];
                this.columndblBFHolidayPayCreditsAccrued = base.Columns["dblBFHolidayPayCreditsAccrued"];
                this.columndblBFHolidayPayCreditsTaken = base.Columns["dblBFHolidayPayCreditsTaken"];
                this.columndblHolidayPayCreditsAccruedThisPeriod = base.Columns["dblHolidayPayCreditsAccruedThisPeriod"];
                this.columndblHolidayCreditsAdjustment = base.Columns["dblHolidayCreditsAdjustment"];
                this.columndblBFHolCreditsAdjustment = base.Columns["dblBFHolCreditsAdjustment"];
                this.columnblnReleaseHolCreds = base.Columns["blnReleaseHolCreds"];
                this.columnlngFKEmployeeHoliday = base.Columns["lngFKEmployeeHoliday"];
            }

            private void InitClass() {
                this.columnlngPKPayHoliday = new global::System.Data.DataColumn("lngPKPayHoliday", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayHoliday);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndtmStartDate = new global::System.Data.DataColumn("dtmStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartDate);
                this.columndtmEndDate = new global::System.Data.DataColumn("dtmEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEndDate);
                this.columnblnHolidayHours = new global::System.Data.DataColumn("blnHolidayHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayHours);
                this.columndblHolsAllowance = new global::System.Data.DataColumn("dblHolsAllowance", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolsAllowance);
                this.columndblHolidayTaken = new global::System.Data.DataColumn("dblHolidayTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayTaken);
                this.columndblBFHolidayTaken = new global::System.Data.DataColumn("dblBFHolidayTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFHolidayTaken);
                this.columndblHolidayGPPer = new global::System.Data.DataColumn("dblHolidayGPPer", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayGPPer);
                this.columndblHolidayPayCreditsTaken = new global::System.Data.DataColumn("dblHolidayPayCreditsTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayPayCreditsTaken);
                this.columndblBFHolidayPayCreditsAccrued = new global::System.Data.DataColumn("dblBFHolidayPayCreditsAccrued", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFHolidayPayCreditsAccrued);
                this.columndblBFHolidayPayCreditsTaken = new global::System.Data.DataColumn("dblBFHolidayPayCreditsTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFHolidayPayCreditsTaken);
                this.columndblHolidayPayCreditsAccruedThisPeriod = new global::System.Data.DataColumn("dblHolidayPayCreditsAccruedThisPeriod", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayPayCreditsAccruedThisPeriod);
                this.columndblHolidayCreditsAdjustment = new global::System.Data.DataColumn("dblHolidayCreditsAdjustment", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayCreditsAdjustment);
                this.columndblBFHolCreditsAdjustment = new global::System.Data.DataColumn("dblBFHolCreditsAdjustment", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFHolCreditsAdjustment);
                this.columnblnReleaseHolCreds = new global::System.Data.DataColumn("blnReleaseHolCreds", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnReleaseHolCreds);
                this.columnlngFKEmployeeHoliday = new global::System.Data.DataColumn("lngFKEmployeeHoliday", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployeeHoliday);
            }

            public tblPayHolidayRow NewtblPayHolidayRow() { return ((tblPayHolidayRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayHolidayRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayHolidayRow); }
        }

        public partial class tblPayHolidayRow : global::System.Data.DataRow {
            private tblPayHolidayDataTable tabletblPayHoliday;

            internal tblPayHolidayRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayHoliday = ((tblPayHolidayDataTable)(this.Table)); }

            public int lngPKPayHoliday {
                get {
                    try { return ((int)(this[this.tabletblPayHoliday.lngPKPayHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayHoliday' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.lngPKPayHolidayColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayHoliday.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.lngFKPayColumn] = value; }
            }

            public global::System.DateTime dtmStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayHoliday.dtmStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartDate' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dtmStartDateColumn] = value; }
            }

            public global::System.DateTime dtmEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayHoliday.dtmEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEndDate' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dtmEndDateColumn] = value; }
            }

            public bool blnHolidayHours {
                get {
                    try { return ((bool)(this[this.tabletblPayHoliday.blnHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayHours' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.blnHolidayHoursColumn] = value; }
            }

            public double dblHolsAllowance {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblHolsAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolsAllowance' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblHolsAllowanceColumn] = value; }
            }

            public double dblHolidayTaken {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblHolidayTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayTaken' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblHolidayTakenColumn] = value; }
            }

            public double dblBFHolidayTaken {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblBFHolidayTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolidayTaken' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblBFHolidayTakenColumn] = value; }
            }

            public double dblHolidayGPPer {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblHolidayGPPerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayGPPer' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblHolidayGPPerColumn] = value; }
            }

            public double dblHolidayPayCreditsTaken {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblHolidayPayCreditsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayPayCreditsTaken' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblHolidayPayCreditsTakenColumn] = value; }
            }

            public double dblBFHolidayPayCreditsAccrued {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblBFHolidayPayCreditsAccruedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolidayPayCreditsAccrued' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblBFHolidayPayCreditsAccruedColumn] = value; }
            }

            public double dblBFHolidayPayCreditsTaken {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblBFHolidayPayCreditsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolidayPayCreditsTaken' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblBFHolidayPayCreditsTakenColumn] = value; }
            }

            public double dblHolidayPayCreditsAccruedThisPeriod {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblHolidayPayCreditsAccruedThisPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayPayCreditsAccruedThisPeriod' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblHolidayPayCreditsAccruedThisPeriodColumn] = value; }
            }

            public double dblHolidayCreditsAdjustment {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblHolidayCreditsAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayCreditsAdjustment' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblHolidayCreditsAdjustmentColumn] = value; }
            }

            public double dblBFHolCreditsAdjustment {
                get {
                    try { return ((double)(this[this.tabletblPayHoliday.dblBFHolCreditsAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFHolCreditsAdjustment' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.dblBFHolCreditsAdjustmentColumn] = value; }
            }

            public bool blnReleaseHolCreds {
                get {
                    try { return ((bool)(this[this.tabletblPayHoliday.blnReleaseHolCredsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnReleaseHolCreds' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.blnReleaseHolCredsColumn] = value; }
            }

            public int lngFKEmployeeHoliday {
                get {
                    try { return ((int)(this[this.tabletblPayHoliday.lngFKEmployeeHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployeeHoliday' in table 'tblPayHoliday' is DBNull.", e); }
                }
                set { this[this.tabletblPayHoliday.lngFKEmployeeHolidayColumn] = value; }
            }
        }
    }
}
