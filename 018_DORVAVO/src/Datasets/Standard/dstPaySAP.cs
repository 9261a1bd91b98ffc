// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPaySAP : global::System.Data.DataSet {
        private tblPaySAPDataTable tabletblPaySAP;

        public dstPaySAP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPaySAPDataTable tblPaySAP { get { return this.tabletblPaySAP; } }

        public override global::System.Data.DataSet Clone() {
            dstPaySAP cln = ((dstPaySAP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPaySAP = ((tblPaySAPDataTable)(base.Tables["tblPaySAP"]));
            if ((this.tabletblPaySAP != null)) {
                this.tabletblPaySAP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPaySAP";
            this.tabletblPaySAP = new tblPaySAPDataTable();
            base.Tables.Add(this.tabletblPaySAP);
        }

        public partial class tblPaySAPDataTable : global::System.Data.TypedTableBase<tblPaySAPRow> {
            private global::System.Data.DataColumn columnlngPKPaySAP;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndtmSAPStartDate;
            private global::System.Data.DataColumn columndtmSAPEndDate;
            private global::System.Data.DataColumn columndblSAPAmount;
            private global::System.Data.DataColumn columnblnSAPNotDue;
            private global::System.Data.DataColumn columnstrSAPNotDueReason;
            private global::System.Data.DataColumn columndblBFKITDays;
            private global::System.Data.DataColumn columndblKITDays;
            private global::System.Data.DataColumn columnlngWeekNo;
            private global::System.Data.DataColumn columnblnFirstSixWeeks;

            public tblPaySAPDataTable() {
                this.TableName = "tblPaySAP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaySAPColumn { get { return this.columnlngPKPaySAP; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dtmSAPStartDateColumn { get { return this.columndtmSAPStartDate; } }
            public global::System.Data.DataColumn dtmSAPEndDateColumn { get { return this.columndtmSAPEndDate; } }
            public global::System.Data.DataColumn dblSAPAmountColumn { get { return this.columndblSAPAmount; } }
            public global::System.Data.DataColumn blnSAPNotDueColumn { get { return this.columnblnSAPNotDue; } }
            public global::System.Data.DataColumn strSAPNotDueReasonColumn { get { return this.columnstrSAPNotDueReason; } }
            public global::System.Data.DataColumn dblBFKITDaysColumn { get { return this.columndblBFKITDays; } }
            public global::System.Data.DataColumn dblKITDaysColumn { get { return this.columndblKITDays; } }
            public global::System.Data.DataColumn lngWeekNoColumn { get { return this.columnlngWeekNo; } }
            public global::System.Data.DataColumn blnFirstSixWeeksColumn { get { return this.columnblnFirstSixWeeks; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPaySAPRow this[int index] { get { return ((tblPaySAPRow)(this.Rows[index])); } }

            public void AddtblPaySAPRow(tblPaySAPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPaySAPDataTable cln = ((tblPaySAPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPaySAPDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaySAP = base.Columns["lngPKPaySAP"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndtmSAPStartDate = base.Columns["dtmSAPStartDate"];
                this.columndtmSAPEndDate = base.Columns["dtmSAPEndDate"];
                this.columndblSAPAmount = base.Columns["dblSAPAmount"];
                this.columnblnSAPNotDue = base.Columns["blnSAPNotDue"];
                this.columnstrSAPNotDueReason = base.Columns["strSAPNotDueReason"];
                this.columndblBFKITDays = base.Columns["dblBFKITDays"];
                this.columndblKITDays = base.Columns["dblKITDays"];
                this.columnlngWeekNo = base.Columns["lngWeekNo"];
                this.columnblnFirstSixWeeks = base.Columns["blnFirstSixWeeks"];
            }

            private void InitClass() {
                this.columnlngPKPaySAP = new global::System.Data.DataColumn("lngPKPaySAP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaySAP);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndtmSAPStartDate = new global::System.Data.DataColumn("dtmSAPStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSAPStartDate);
                this.columndtmSAPEndDate = new global::System.Data.DataColumn("dtmSAPEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSAPEndDate);
                this.columndblSAPAmount = new global::System.Data.DataColumn("dblSAPAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPAmount);
                this.columnblnSAPNotDue = new global::System.Data.DataColumn("blnSAPNotDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSAPNotDue);
                this.columnstrSAPNotDueReason = new global::System.Data.DataColumn("strSAPNotDueReason", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSAPNotDueReason);
                this.columndblBFKITDays = new global::System.Data.DataColumn("dblBFKITDays", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblBFKITDays);
                this.columndblKITDays = new global::System.Data.DataColumn("dblKITDays", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblKITDays);
                this.columnlngWeekNo = new global::System.Data.DataColumn("lngWeekNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeekNo);
                this.columnblnFirstSixWeeks = new global::System.Data.DataColumn("blnFirstSixWeeks", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFirstSixWeeks);
            }

            public tblPaySAPRow NewtblPaySAPRow() { return ((tblPaySAPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPaySAPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPaySAPRow); }
        }

        public partial class tblPaySAPRow : global::System.Data.DataRow {
            private tblPaySAPDataTable tabletblPaySAP;

            internal tblPaySAPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPaySAP = ((tblPaySAPDataTable)(this.Table)); }

            public int lngPKPaySAP {
                get {
                    try { return ((int)(this[this.tabletblPaySAP.lngPKPaySAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaySAP' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.lngPKPaySAPColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPaySAP.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.lngFKPayColumn] = value; }
            }

            public global::System.DateTime dtmSAPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySAP.dtmSAPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSAPStartDate' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.dtmSAPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmSAPEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySAP.dtmSAPEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSAPEndDate' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.dtmSAPEndDateColumn] = value; }
            }

            public double dblSAPAmount {
                get {
                    try { return ((double)(this[this.tabletblPaySAP.dblSAPAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPAmount' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.dblSAPAmountColumn] = value; }
            }

            public bool blnSAPNotDue {
                get {
                    try { return ((bool)(this[this.tabletblPaySAP.blnSAPNotDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSAPNotDue' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.blnSAPNotDueColumn] = value; }
            }

            public string strSAPNotDueReason {
                get {
                    try { return ((string)(this[this.tabletblPaySAP.strSAPNotDueReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSAPNotDueReason' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.strSAPNotDueReasonColumn] = value; }
            }

            public double dblBFKITDays {
                get {
                    try { return ((double)(this[this.tabletblPaySAP.dblBFKITDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblBFKITDays' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.dblBFKITDaysColumn] = value; }
            }

            public double dblKITDays {
                get {
                    try { return ((double)(this[this.tabletblPaySAP.dblKITDaysColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblKITDays' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.dblKITDaysColumn] = value; }
            }

            public int lngWeekNo {
                get {
                    try { return ((int)(this[this.tabletblPaySAP.lngWeekNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeekNo' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.lngWeekNoColumn] = value; }
            }

            public bool blnFirstSixWeeks {
                get {
                    try { return ((bool)(this[this.tabletblPaySAP.blnFirstSixWeeksColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnFirstSixWeeks' in table 'tblPaySAP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySAP.blnFirstSixWeeksColumn] = value; }
            }
        }
    }
}
