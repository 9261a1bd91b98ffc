// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayASPP : global::System.Data.DataSet {
        private tblPayASPPDataTable tabletblPayASPP;

        public dstPayASPP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayASPPDataTable tblPayASPP { get { return this.tabletblPayASPP; } }

        public override global::System.Data.DataSet Clone() {
            dstPayASPP cln = ((dstPayASPP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayASPP = ((tblPayASPPDataTable)(base.Tables["tblPayASPP"]));
            if ((this.tabletblPayASPP != null)) {
                this.tabletblPayASPP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayASPP";
            this.tabletblPayASPP = new tblPayASPPDataTable();
            base.Tables.Add(this.tabletblPayASPP);
        }

        public partial class tblPayASPPDataTable : global::System.Data.TypedTableBase<tblPayASPPRow> {
            private global::System.Data.DataColumn columnlngPKPayASPP;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndtmASPPThisPeriodStartDate;
            private global::System.Data.DataColumn columndtmASPPThisPeriodEndDate;
            private global::System.Data.DataColumn columndblASPPThisPeriodAmount;
            private global::System.Data.DataColumn columnblnASPPNotDue;
            private global::System.Data.DataColumn columnstrASPPNotDueReason;
            private global::System.Data.DataColumn columndblBFKITDaysTaken;
            private global::System.Data.DataColumn columndblKITDaysTakenThisPeriod;
            private global::System.Data.DataColumn columnlngWeekNo;

            public tblPayASPPDataTable() {
                this.TableName = "tblPayASPP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayASPPColumn { get { return this.columnlngPKPayASPP; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dtmASPPThisPeriodStartDateColumn { get { return this.columndtmASPPThisPeriodStartDate; } }
            public global::System.Data.DataColumn dtmASPPThisPeriodEndDateColumn { get { return this.columndtmASPPThisPeriodEndDate; } }
            public global::System.Data.DataColumn dblASPPThisPeriodAmountColumn { get { return this.columndblASPPThisPeriodAmount; } }
            public global::System.Data.DataColumn blnASPPNotDueColumn { get { return this.columnblnASPPNotDue; } }
            public global::System.Data.DataColumn strASPPNotDueReasonColumn { get { return this.columnstrASPPNotDueReason; } }
            public global::System.Data.DataColumn dblBFKITDaysTakenColumn { get { return this.columndblBFKITDaysTaken; } }
            public global::System.Data.DataColumn dblKITDaysTakenThisPeriodColumn { get { return this.columndblKITDaysTakenThisPeriod; } }
            public global::System.Data.DataColumn lngWeekNoColumn { get { return this.columnlngWeekNo; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayASPPRow this[int index] { get { return ((tblPayASPPRow)(this.Rows[index])); } }

            public void AddtblPayASPPRow(tblPayASPPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayASPPDataTable cln = ((tblPayASPPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayASPPDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayASPP = base.Columns["lngPKPayASPP"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndtmASPPThisPeriodStartDate = base.Columns["dtmASPPThisPeriodStartDate"];
                this.columndtmASPPThisPeriodEndDate = base.Columns["dtmASPPThisPeriodEndDate"];
                this.columndblASPPThisPeriodAmount = base.Columns["dblASPPThisPeriodAmount"];
                this.columnblnASPPNotDue = base.Columns["blnASPPNotDue"];
                this.columnstrASPPNotDueReason = base.Columns["strASPPNotDueReason"];
                this.columndblBFKITDaysTaken = base.Columns["dblBFKITDaysTaken"];
                this.columndblKITDaysTakenThisPeriod = base.Columns["dblKITDaysTakenThisPeriod"];
                this.columnlngWeekNo = base.Columns["lngWeekNo"];
            }

            private void InitClass() {
                this.columnlngPKPayASPP = new global::System.Data.DataColumn("lngPKPayASPP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayASPP);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndtmASPPThisPeriodStartDate = new global::System.Data.DataColumn("dtmASPPThisPeriodStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmASPPThisPeriodStartDate);
                this.columndtmASPPThisPeriodEndDate = new global::System.Data.DataColumn("dtmASPPThisPeriodEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmASPPThisPeriodEndDate);
                this.columndblASPPThisPeriodAmount = new global::System.Data.DataColumn("dblASPPThisPeriodAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPPThisPeriodAmount);
                this.columnblnASPPNotDue = new global::System.Data.DataColumn("blnASPPNotDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnASPPNotDue);
                this.columnstrASPPNotDueReason = new global::System.Data.DataColumn("strASPPNotDueReason", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrASPPNotDueReason);
                this.columndblBFKITDaysTaken = new global::System.Data.DataColumn("dblBFKITDaysTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFKITDaysTaken);
                this.columndblKITDaysTakenThisPeriod = new global::System.Data.DataColumn("dblKITDaysTakenThisPeriod", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblKITDaysTakenThisPeriod);
                this.columnlngWeekNo = new global::System.Data.DataColumn("lngWeekNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeekNo);
            }

            public tblPayASPPRow NewtblPayASPPRow() { return ((tblPayASPPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayASPPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayASPPRow); }
        }

        public partial class tblPayASPPRow : global::System.Data.DataRow {
            private tblPayASPPDataTable tabletblPayASPP;

            internal tblPayASPPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayASPP = ((tblPayASPPDataTable)(this.Table)); }

            public int lngPKPayASPP {
                get {
                    try { return ((int)(this[this.tabletblPayASPP.lngPKPayASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayASPP' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.lngPKPayASPPColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayASPP.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.lngFKPayColumn] = value; }
            }

            public global::System.DateTime dtmASPPThisPeriodStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayASPP.dtmASPPThisPeriodStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmASPPThisPeriodStartDate' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.dtmASPPThisPeriodStartDateColumn] = value; }
            }

            public global::System.DateTime dtmASPPThisPeriodEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayASPP.dtmASPPThisPeriodEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmASPPThisPeriodEndDate' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.dtmASPPThisPeriodEndDateColumn] = value; }
            }

            public double dblASPPThisPeriodAmount {
                get {
                    try { return ((double)(this[this.tabletblPayASPP.dblASPPThisPeriodAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPThisPeriodAmount' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.dblASPPThisPeriodAmountColumn] = value; }
            }

            public bool blnASPPNotDue {
                get {
                    try { return ((bool)(this[this.tabletblPayASPP.blnASPPNotDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnASPPNotDue' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.blnASPPNotDueColumn] = value; }
            }

            public string strASPPNotDueReason {
                get {
                    try { return ((string)(this[this.tabletblPayASPP.strASPPNotDueReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strASPPNotDueReason' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.strASPPNotDueReasonColumn] = value; }
            }

            public double dblBFKITDaysTaken {
                get {
                    try { return ((double)(this[this.tabletblPayASPP.dblBFKITDaysTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFKITDaysTaken' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.dblBFKITDaysTakenColumn] = value; }
            }

            public double dblKITDaysTakenThisPeriod {
                get {
                    try { return ((double)(this[this.tabletblPayASPP.dblKITDaysTakenThisPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblKITDaysTakenThisPeriod' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.dblKITDaysTakenThisPeriodColumn] = value; }
            }

            public int lngWeekNo {
                get {
                    try { return ((int)(this[this.tabletblPayASPP.lngWeekNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNo' in table 'tblPayASPP' is DBNull.", e); }
                }
                set { this[this.tabletblPayASPP.lngWeekNoColumn] = value; }
            }
        }
    }
}
