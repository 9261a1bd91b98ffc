// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPaySharedPL : global::System.Data.DataSet {
        private tblPaySharedPLDataTable tabletblPaySharedPL;

        public dstPaySharedPL() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPaySharedPLDataTable tblPaySharedPL { get { return this.tabletblPaySharedPL; } }

        public override global::System.Data.DataSet Clone() {
            dstPaySharedPL cln = ((dstPaySharedPL)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPaySharedPL = ((tblPaySharedPLDataTable)(base.Tables["tblPaySharedPL"]));
            if ((this.tabletblPaySharedPL != null)) {
                this.tabletblPaySharedPL.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPaySharedPL";
            this.tabletblPaySharedPL = new tblPaySharedPLDataTable();
            base.Tables.Add(this.tabletblPaySharedPL);
        }

        public partial class tblPaySharedPLDataTable : global::System.Data.TypedTableBase<tblPaySharedPLRow> {
            private global::System.Data.DataColumn columnlngPKPaySharedPL;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngFKPartnerDetails;
            private global::System.Data.DataColumn columndtmSharedPLThisPeriodStartDate;
            private global::System.Data.DataColumn columndtmSharedPLThisPeriodEndDate;
            private global::System.Data.DataColumn columndblSharedPLThisPeriodAmount;
            private global::System.Data.DataColumn columnblnSharedPLNotDue;
            private global::System.Data.DataColumn columnstrSharedPLNotDueReason;
            private global::System.Data.DataColumn columndblBFSplitDaysTaken;
            private global::System.Data.DataColumn columndblSplitDaysTakenThisPeriod;
            private global::System.Data.DataColumn columnlngWeekNo;

            public tblPaySharedPLDataTable() {
                this.TableName = "tblPaySharedPL";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaySharedPLColumn { get { return this.columnlngPKPaySharedPL; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngFKPartnerDetailsColumn { get { return this.columnlngFKPartnerDetails; } }
            public global::System.Data.DataColumn dtmSharedPLThisPeriodStartDateColumn { get { return this.columndtmSharedPLThisPeriodStartDate; } }
            public global::System.Data.DataColumn dtmSharedPLThisPeriodEndDateColumn { get { return this.columndtmSharedPLThisPeriodEndDate; } }
            public global::System.Data.DataColumn dblSharedPLThisPeriodAmountColumn { get { return this.columndblSharedPLThisPeriodAmount; } }
            public global::System.Data.DataColumn blnSharedPLNotDueColumn { get { return this.columnblnSharedPLNotDue; } }
            public global::System.Data.DataColumn strSharedPLNotDueReasonColumn { get { return this.columnstrSharedPLNotDueReason; } }
            public global::System.Data.DataColumn dblBFSplitDaysTakenColumn { get { return this.columndblBFSplitDaysTaken; } }
            public global::System.Data.DataColumn dblSplitDaysTakenThisPeriodColumn { get { return this.columndblSplitDaysTakenThisPeriod; } }
            public global::System.Data.DataColumn lngWeekNoColumn { get { return this.columnlngWeekNo; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPaySharedPLRow this[int index] { get { return ((tblPaySharedPLRow)(this.Rows[index])); } }

            public void AddtblPaySharedPLRow(tblPaySharedPLRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPaySharedPLDataTable cln = ((tblPaySharedPLDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPaySharedPLDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaySharedPL = base.Columns["lngPKPaySharedPL"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngFKPartnerDetails = base.Columns["lngFKPartnerDetails"];
                this.columndtmSharedPLThisPeriodStartDate = base.Columns["dtmSharedPLThisPeriodStartDate"];
                this.columndtmSharedPLThisPeriodEndDate = base.Columns["dtmSharedPLThisPeriodEndDate"];
                this.columndblSharedPLThisPeriodAmount = base.Columns["dblSharedPLThisPeriodAmount"];
                this.columnblnSharedPLNotDue = base.Columns["blnSharedPLNotDue"];
                this.columnstrSharedPLNotDueReason = base.Columns["strSharedPLNotDueReason"];
                this.columndblBFSplitDaysTaken = base.Columns["dblBFSplitDaysTaken"];
                this.columndblSplitDaysTakenThisPeriod = base.Columns["dblSplitDaysTakenThisPeriod"];
                this.columnlngWeekNo = base.Columns["lngWeekNo"];
            }

            private void InitClass() {
                this.columnlngPKPaySharedPL = new global::System.Data.DataColumn("lngPKPaySharedPL", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaySharedPL);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngFKPartnerDetails = new global::System.Data.DataColumn("lngFKPartnerDetails", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPartnerDetails);
                this.columndtmSharedPLThisPeriodStartDate = new global::System.Data.DataColumn("dtmSharedPLThisPeriodStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSharedPLThisPeriodStartDate);
                this.columndtmSharedPLThisPeriodEndDate = new global::System.Data.DataColumn("dtmSharedPLThisPeriodEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSharedPLThisPeriodEndDate);
                this.columndblSharedPLThisPeriodAmount = new global::System.Data.DataColumn("dblSharedPLThisPeriodAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLThisPeriodAmount);
                this.columnblnSharedPLNotDue = new global::System.Data.DataColumn("blnSharedPLNotDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSharedPLNotDue);
                this.columnstrSharedPLNotDueReason = new global::System.Data.DataColumn("strSharedPLNotDueReason", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSharedPLNotDueReason);
                this.columndblBFSplitDaysTaken = new global::System.Data.DataColumn("dblBFSplitDaysTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFSplitDaysTaken);
                this.columndblSplitDaysTakenThisPeriod = new global::System.Data.DataColumn("dblSplitDaysTakenThisPeriod", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSplitDaysTakenThisPeriod);
                this.columnlngWeekNo = new global::System.Data.DataColumn("lngWeekNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeekNo);
            }

            public tblPaySharedPLRow NewtblPaySharedPLRow() { return ((tblPaySharedPLRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPaySharedPLRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPaySharedPLRow); }
        }

        public partial class tblPaySharedPLRow : global::System.Data.DataRow {
            private tblPaySharedPLDataTable tabletblPaySharedPL;

            internal tblPaySharedPLRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPaySharedPL = ((tblPaySharedPLDataTable)(this.Table)); }

            public int lngPKPaySharedPL {
                get {
                    try { return ((int)(this[this.tabletblPaySharedPL.lngPKPaySharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaySharedPL' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.lngPKPaySharedPLColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPaySharedPL.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.lngFKPayColumn] = value; }
            }

            public int lngFKPartnerDetails {
                get {
                    try { return ((int)(this[this.tabletblPaySharedPL.lngFKPartnerDetailsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPartnerDetails' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.lngFKPartnerDetailsColumn] = value; }
            }

            public global::System.DateTime dtmSharedPLThisPeriodStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySharedPL.dtmSharedPLThisPeriodStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSharedPLThisPeriodStartDate' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.dtmSharedPLThisPeriodStartDateColumn] = value; }
            }

            public global::System.DateTime dtmSharedPLThisPeriodEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySharedPL.dtmSharedPLThisPeriodEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSharedPLThisPeriodEndDate' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.dtmSharedPLThisPeriodEndDateColumn] = value; }
            }

            public double dblSharedPLThisPeriodAmount {
                get {
                    try { return ((double)(this[this.tabletblPaySharedPL.dblSharedPLThisPeriodAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLThisPeriodAmount' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.dblSharedPLThisPeriodAmountColumn] = value; }
            }

            public bool blnSharedPLNotDue {
                get {
                    try { return ((bool)(this[this.tabletblPaySharedPL.blnSharedPLNotDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSharedPLNotDue' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.blnSharedPLNotDueColumn] = value; }
            }

            public string strSharedPLNotDueReason {
                get {
                    try { return ((string)(this[this.tabletblPaySharedPL.strSharedPLNotDueReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSharedPLNotDueReason' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.strSharedPLNotDueReasonColumn] = value; }
            }

            public double dblBFSplitDaysTaken {
                get {
                    try { return ((double)(this[this.tabletblPaySharedPL.dblBFSplitDaysTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFSplitDaysTaken' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.dblBFSplitDaysTakenColumn] = value; }
            }

            public double dblSplitDaysTakenThisPeriod {
                get {
                    try { return ((double)(this[this.tabletblPaySharedPL.dblSplitDaysTakenThisPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSplitDaysTakenThisPeriod' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.dblSplitDaysTakenThisPeriodColumn] = value; }
            }

            public int lngWeekNo {
                get {
                    try { return ((int)(this[this.tabletblPaySharedPL.lngWeekNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNo' in table 'tblPaySharedPL' is DBNull.", e); }
                }
                set { this[this.tabletblPaySharedPL.lngWeekNoColumn] = value; }
            }
        }
    }
}
