// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstErrorLog : global::System.Data.DataSet {
        private tblErrorLogDataTable tabletblErrorLog;

        public dstErrorLog() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblErrorLogDataTable tblErrorLog { get { return this.tabletblErrorLog; } }

        public override global::System.Data.DataSet Clone() {
            dstErrorLog cln = ((dstErrorLog)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblErrorLog = ((tblErrorLogDataTable)(base.Tables["tblErrorLog"]));
            if ((this.tabletblErrorLog != null)) {
                this.tabletblErrorLog.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstErrorLog";
            this.tabletblErrorLog = new tblErrorLogDataTable();
            base.Tables.Add(this.tabletblErrorLog);
        }

        public partial class tblErrorLogDataTable : global::System.Data.TypedTableBase<tblErrorLogRow> {
            private global::System.Data.DataColumn columnlngPKErrorLog;
            private global::System.Data.DataColumn columndtmErrorDate;
            private global::System.Data.DataColumn columnstrUserName;
            private global::System.Data.DataColumn columnlngErrorNumber;
            private global::System.Data.DataColumn columnstrErrorDescription;
            private global::System.Data.DataColumn columnstrErrorSource;

            public tblErrorLogDataTable() {
                this.TableName = "tblErrorLog";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKErrorLogColumn { get { return this.columnlngPKErrorLog; } }
            public global::System.Data.DataColumn dtmErrorDateColumn { get { return this.columndtmErrorDate; } }
            public global::System.Data.DataColumn strUserNameColumn { get { return this.columnstrUserName; } }
            public global::System.Data.DataColumn lngErrorNumberColumn { get { return this.columnlngErrorNumber; } }
            public global::System.Data.DataColumn strErrorDescriptionColumn { get { return this.columnstrErrorDescription; } }
            public global::System.Data.DataColumn strErrorSourceColumn { get { return this.columnstrErrorSource; } }

            public int Count { get { return this.Rows.Count; } }

            public tblErrorLogRow this[int index] { get { return ((tblErrorLogRow)(this.Rows[index])); } }

            public void AddtblErrorLogRow(tblErrorLogRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblErrorLogDataTable cln = ((tblErrorLogDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblErrorLogDataTable(); }

            internal void InitVars() {
                this.columnlngPKErrorLog = base.Columns["lngPKErrorLog"];
                this.columndtmErrorDate = base.Columns["dtmErrorDate"];
                this.columnstrUserName = base.Columns["strUserName"];
                this.columnlngErrorNumber = base.Columns["lngErrorNumber"];
                this.columnstrErrorDescription = base.Columns["strErrorDescription"];
                this.columnstrErrorSource = base.Columns["strErrorSource"];
            }

            private void InitClass() {
                this.columnlngPKErrorLog = new global::System.Data.DataColumn("lngPKErrorLog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKErrorLog);
                this.columndtmErrorDate = new global::System.Data.DataColumn("dtmErrorDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmErrorDate);
                this.columnstrUserName = new global::System.Data.DataColumn("strUserName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserName);
                this.columnlngErrorNumber = new global::System.Data.DataColumn("lngErrorNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngErrorNumber);
                this.columnstrErrorDescription = new global::System.Data.DataColumn("strErrorDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorDescription);
                this.columnstrErrorSource = new global::System.Data.DataColumn("strErrorSource", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorSource);
            }

            public tblErrorLogRow NewtblErrorLogRow() { return ((tblErrorLogRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblErrorLogRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblErrorLogRow); }
        }

        public partial class tblErrorLogRow : global::System.Data.DataRow {
            private tblErrorLogDataTable tabletblErrorLog;

            internal tblErrorLogRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblErrorLog = ((tblErrorLogDataTable)(this.Table)); }

            public int lngPKErrorLog {
                get {
                    try { return ((int)(this[this.tabletblErrorLog.lngPKErrorLogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKErrorLog' in table 'tblErrorLog' is DBNull.", e); }
                }
                set { this[this.tabletblErrorLog.lngPKErrorLogColumn] = value; }
            }

            public global::System.DateTime dtmErrorDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblErrorLog.dtmErrorDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmErrorDate' in table 'tblErrorLog' is DBNull.", e); }
                }
                set { this[this.tabletblErrorLog.dtmErrorDateColumn] = value; }
            }

            public string strUserName {
                get {
                    try { return ((string)(this[this.tabletblErrorLog.strUserNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserName' in table 'tblErrorLog' is DBNull.", e); }
                }
                set { this[this.tabletblErrorLog.strUserNameColumn] = value; }
            }

            public int lngErrorNumber {
                get {
                    try { return ((int)(this[this.tabletblErrorLog.lngErrorNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngErrorNumber' in table 'tblErrorLog' is DBNull.", e); }
                }
                set { this[this.tabletblErrorLog.lngErrorNumberColumn] = value; }
            }

            public string strErrorDescription {
                get {
                    try { return ((string)(this[this.tabletblErrorLog.strErrorDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorDescription' in table 'tblErrorLog' is DBNull.", e); }
                }
                set { this[this.tabletblErrorLog.strErrorDescriptionColumn] = value; }
            }

            public string strErrorSource {
                get {
                    try { return ((string)(this[this.tabletblErrorLog.strErrorSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorSource' in table 'tblErrorLog' is DBNull.", e); }
                }
                set { this[this.tabletblErrorLog.strErrorSourceColumn] = value; }
            }
        }
    }
}
