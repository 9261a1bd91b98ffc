// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPaySMP : global::System.Data.DataSet {
        private tblPaySMPDataTable tabletblPaySMP;

        public dstPaySMP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPaySMPDataTable tblPaySMP { get { return this.tabletblPaySMP; } }

        public override global::System.Data.DataSet Clone() {
            dstPaySMP cln = ((dstPaySMP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPaySMP = ((tblPaySMPDataTable)(base.Tables["tblPaySMP"]));
            if ((this.tabletblPaySMP != null)) {
                this.tabletblPaySMP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPaySMP";
            this.tabletblPaySMP = new tblPaySMPDataTable();
            base.Tables.Add(this.tabletblPaySMP);
        }

        public partial class tblPaySMPDataTable : global::System.Data.TypedTableBase<tblPaySMPRow> {
            private global::System.Data.DataColumn columnlngPKPaySMP;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndtmSMPStartDate;
            private global::System.Data.DataColumn columndtmSMPEndDate;
            private global::System.Data.DataColumn columndblSMPAmount;
            private global::System.Data.DataColumn columnblnSMPNotDue;
            private global::System.Data.DataColumn columnstrSMPNotDueReason;
            private global::System.Data.DataColumn columnblnFirstSixWeeks;
            private global::System.Data.DataColumn columndblBFKITDays;
            private global::System.Data.DataColumn columndblKITDays;
            private global::System.Data.DataColumn columnlngWeekNo;

            public tblPaySMPDataTable() {
                this.TableName = "tblPaySMP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaySMPColumn { get { return this.columnlngPKPaySMP; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dtmSMPStartDateColumn { get { return this.columndtmSMPStartDate; } }
            public global::System.Data.DataColumn dtmSMPEndDateColumn { get { return this.columndtmSMPEndDate; } }
            public global::System.Data.DataColumn dblSMPAmountColumn { get { return this.columndblSMPAmount; } }
            public global::System.Data.DataColumn blnSMPNotDueColumn { get { return this.columnblnSMPNotDue; } }
            public global::System.Data.DataColumn strSMPNotDueReasonColumn { get { return this.columnstrSMPNotDueReason; } }
            public global::System.Data.DataColumn blnFirstSixWeeksColumn { get { return this.columnblnFirstSixWeeks; } }
            public global::System.Data.DataColumn dblBFKITDaysColumn { get { return this.columndblBFKITDays; } }
            public global::System.Data.DataColumn dblKITDaysColumn { get { return this.columndblKITDays; } }
            public global::System.Data.DataColumn lngWeekNoColumn { get { return this.columnlngWeekNo; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPaySMPRow this[int index] { get { return ((tblPaySMPRow)(this.Rows[index])); } }

            public void AddtblPaySMPRow(tblPaySMPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPaySMPDataTable cln = ((tblPaySMPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPaySMPDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaySMP = base.Columns["lngPKPaySMP"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndtmSMPStartDate = base.Columns["dtmSMPStartDate"];
                this.columndtmSMPEndDate = base.Columns["dtmSMPEndDate"];
                this.columndblSMPAmount = base.Columns["dblSMPAmount"];
                this.columnblnSMPNotDue = base.Columns["blnSMPNotDue"];
                this.columnstrSMPNotDueReason = base.Columns["strSMPNotDueReason"];
                this.columnblnFirstSixWeeks = base.Columns["blnFirstSixWeeks"];
                this.columndblBFKITDays = base.Columns["dblBFKITDays"];
                this.columndblKITDays = base.Columns["dblKITDays"];
                this.columnlngWeekNo = base.Columns["lngWeekNo"];
            }

            private void InitClass() {
                this.columnlngPKPaySMP = new global::System.Data.DataColumn("lngPKPaySMP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaySMP);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndtmSMPStartDate = new global::System.Data.DataColumn("dtmSMPStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSMPStartDate);
                this.columndtmSMPEndDate = new global::System.Data.DataColumn("dtmSMPEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSMPEndDate);
                this.columndblSMPAmount = new global::System.Data.DataColumn("dblSMPAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPAmount);
                this.columnblnSMPNotDue = new global::System.Data.DataColumn("blnSMPNotDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSMPNotDue);
                this.columnstrSMPNotDueReason = new global::System.Data.DataColumn("strSMPNotDueReason", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSMPNotDueReason);
                this.columnblnFirstSixWeeks = new global::System.Data.DataColumn("blnFirstSixWeeks", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFirstSixWeeks);
                this.columndblBFKITDays = new global::System.Data.DataColumn("dblBFKITDays", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFKITDays);
                this.columndblKITDays = new global::System.Data.DataColumn("dblKITDays", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblKITDays);
                this.columnlngWeekNo = new global::System.Data.DataColumn("lngWeekNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeekNo);
            }

            public tblPaySMPRow NewtblPaySMPRow() { return ((tblPaySMPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPaySMPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPaySMPRow); }
        }

        public partial class tblPaySMPRow : global::System.Data.DataRow {
            private tblPaySMPDataTable tabletblPaySMP;

            internal tblPaySMPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPaySMP = ((tblPaySMPDataTable)(this.Table)); }

            public int lngPKPaySMP {
                get {
                    try { return ((int)(this[this.tabletblPaySMP.lngPKPaySMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaySMP' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.lngPKPaySMPColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPaySMP.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.lngFKPayColumn] = value; }
            }

            public global::System.DateTime dtmSMPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySMP.dtmSMPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSMPStartDate' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.dtmSMPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmSMPEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySMP.dtmSMPEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSMPEndDate' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.dtmSMPEndDateColumn] = value; }
            }

            public double dblSMPAmount {
                get {
                    try { return ((double)(this[this.tabletblPaySMP.dblSMPAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPAmount' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.dblSMPAmountColumn] = value; }
            }

            public bool blnSMPNotDue {
                get {
                    try { return ((bool)(this[this.tabletblPaySMP.blnSMPNotDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSMPNotDue' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.blnSMPNotDueColumn] = value; }
            }

            public string strSMPNotDueReason {
                get {
                    try { return ((string)(this[this.tabletblPaySMP.strSMPNotDueReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSMPNotDueReason' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.strSMPNotDueReasonColumn] = value; }
            }

            public bool blnFirstSixWeeks {
                get {
                    try { return ((bool)(this[this.tabletblPaySMP.blnFirstSixWeeksColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFirstSixWeeks' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.blnFirstSixWeeksColumn] = value; }
            }

            public double dblBFKITDays {
                get {
                    try { return ((double)(this[this.tabletblPaySMP.dblBFKITDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFKITDays' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.dblBFKITDaysColumn] = value; }
            }

            public double dblKITDays {
                get {
                    try { return ((double)(this[this.tabletblPaySMP.dblKITDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblKITDays' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.dblKITDaysColumn] = value; }
            }

            public int lngWeekNo {
                get {
                    try { return ((int)(this[this.tabletblPaySMP.lngWeekNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNo' in table 'tblPaySMP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySMP.lngWeekNoColumn] = value; }
            }
        }
    }
}
