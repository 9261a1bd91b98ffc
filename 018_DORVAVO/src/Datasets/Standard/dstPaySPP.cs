// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPaySPP : global::System.Data.DataSet {
        private tblPaySPPDataTable tabletblPaySPP;

        public dstPaySPP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPaySPPDataTable tblPaySPP { get { return this.tabletblPaySPP; } }

        public override global::System.Data.DataSet Clone() {
            dstPaySPP cln = ((dstPaySPP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPaySPP = ((tblPaySPPDataTable)(base.Tables["tblPaySPP"]));
            if ((this.tabletblPaySPP != null)) {
                this.tabletblPaySPP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPaySPP";
            this.tabletblPaySPP = new tblPaySPPDataTable();
            base.Tables.Add(this.tabletblPaySPP);
        }

        public partial class tblPaySPPDataTable : global::System.Data.TypedTableBase<tblPaySPPRow> {
            private global::System.Data.DataColumn columnlngPKPaySPP;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndtmSPPStartDate;
            private global::System.Data.DataColumn columndtmSPPEndDate;
            private global::System.Data.DataColumn columndblSPPAmount;
            private global::System.Data.DataColumn columnblnSPPNotDue;
            private global::System.Data.DataColumn columnstrSPPNotDueReason;

            public tblPaySPPDataTable() {
                this.TableName = "tblPaySPP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaySPPColumn { get { return this.columnlngPKPaySPP; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dtmSPPStartDateColumn { get { return this.columndtmSPPStartDate; } }
            public global::System.Data.DataColumn dtmSPPEndDateColumn { get { return this.columndtmSPPEndDate; } }
            public global::System.Data.DataColumn dblSPPAmountColumn { get { return this.columndblSPPAmount; } }
            public global::System.Data.DataColumn blnSPPNotDueColumn { get { return this.columnblnSPPNotDue; } }
            public global::System.Data.DataColumn strSPPNotDueReasonColumn { get { return this.columnstrSPPNotDueReason; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPaySPPRow this[int index] { get { return ((tblPaySPPRow)(this.Rows[index])); } }

            public void AddtblPaySPPRow(tblPaySPPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPaySPPDataTable cln = ((tblPaySPPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPaySPPDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaySPP = base.Columns["lngPKPaySPP"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndtmSPPStartDate = base.Columns["dtmSPPStartDate"];
                this.columndtmSPPEndDate = base.Columns["dtmSPPEndDate"];
                this.columndblSPPAmount = base.Columns["dblSPPAmount"];
                this.columnblnSPPNotDue = base.Columns["blnSPPNotDue"];
                this.columnstrSPPNotDueReason = base.Columns["strSPPNotDueReason"];
            }

            private void InitClass() {
                this.columnlngPKPaySPP = new global::System.Data.DataColumn("lngPKPaySPP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaySPP);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndtmSPPStartDate = new global::System.Data.DataColumn("dtmSPPStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSPPStartDate);
                this.columndtmSPPEndDate = new global::System.Data.DataColumn("dtmSPPEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSPPEndDate);
                this.columndblSPPAmount = new global::System.Data.DataColumn("dblSPPAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPPAmount);
                this.columnblnSPPNotDue = new global::System.Data.DataColumn("blnSPPNotDue", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSPPNotDue);
                this.columnstrSPPNotDueReason = new global::System.Data.DataColumn("strSPPNotDueReason", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSPPNotDueReason);
            }

            public tblPaySPPRow NewtblPaySPPRow() { return ((tblPaySPPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPaySPPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPaySPPRow); }
        }

        public partial class tblPaySPPRow : global::System.Data.DataRow {
            private tblPaySPPDataTable tabletblPaySPP;

            internal tblPaySPPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPaySPP = ((tblPaySPPDataTable)(this.Table)); }

            public int lngPKPaySPP {
                get {
                    try { return ((int)(this[this.tabletblPaySPP.lngPKPaySPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaySPP' in table 'tblPaySPP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySPP.lngPKPaySPPColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPaySPP.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPaySPP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySPP.lngFKPayColumn] = value; }
            }

            public global::System.DateTime dtmSPPStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySPP.dtmSPPStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSPPStartDate' in table 'tblPaySPP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySPP.dtmSPPStartDateColumn] = value; }
            }

            public global::System.DateTime dtmSPPEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaySPP.dtmSPPEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSPPEndDate' in table 'tblPaySPP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySPP.dtmSPPEndDateColumn] = value; }
            }

            public double dblSPPAmount {
                get {
                    try { return ((double)(this[this.tabletblPaySPP.dblSPPAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPPAmount' in table 'tblPaySPP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySPP.dblSPPAmountColumn] = value; }
            }

            public bool blnSPPNotDue {
                get {
                    try { return ((bool)(this[this.tabletblPaySPP.blnSPPNotDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSPPNotDue' in table 'tblPaySPP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySPP.blnSPPNotDueColumn] = value; }
            }

            public string strSPPNotDueReason {
                get {
                    try { return ((string)(this[this.tabletblPaySPP.strSPPNotDueReasonColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSPPNotDueReason' in table 'tblPaySPP' is DBNull.", e); }
                }
                set { this[this.tabletblPaySPP.strSPPNotDueReasonColumn] = value; }
            }
        }
    }
}
