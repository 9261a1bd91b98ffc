// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstExecutionLog : global::System.Data.DataSet {
        private tblExecutionLogDataTable tabletblExecutionLog;

        public dstExecutionLog() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblExecutionLogDataTable tblExecutionLog { get { return this.tabletblExecutionLog; } }

        public override global::System.Data.DataSet Clone() {
            dstExecutionLog cln = ((dstExecutionLog)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblExecutionLog = ((tblExecutionLogDataTable)(base.Tables["tblExecutionLog"]));
            if ((this.tabletblExecutionLog != null)) {
                this.tabletblExecutionLog.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstExecutionLog";
            this.tabletblExecutionLog = new tblExecutionLogDataTable();
            base.Tables.Add(this.tabletblExecutionLog);
        }

        public partial class tblExecutionLogDataTable : global::System.Data.TypedTableBase<tblExecutionLogRow> {
            private global::System.Data.DataColumn columnlngPKExecutionLog;
            private global::System.Data.DataColumn columnstrExecutionCode;
            private global::System.Data.DataColumn columndtmCreated;
            private global::System.Data.DataColumn columnlngFKUser;

            public tblExecutionLogDataTable() {
                this.TableName = "tblExecutionLog";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKExecutionLogColumn { get { return this.columnlngPKExecutionLog; } }
            public global::System.Data.DataColumn strExecutionCodeColumn { get { return this.columnstrExecutionCode; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }

            public int Count { get { return this.Rows.Count; } }

            public tblExecutionLogRow this[int index] { get { return ((tblExecutionLogRow)(this.Rows[index])); } }

            public void AddtblExecutionLogRow(tblExecutionLogRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblExecutionLogDataTable cln = ((tblExecutionLogDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblExecutionLogDataTable(); }

            internal void InitVars() {
                this.columnlngPKExecutionLog = base.Columns["lngPKExecutionLog"];
                this.columnstrExecutionCode = base.Columns["strExecutionCode"];
                this.columndtmCreated = base.Columns["dtmCreated"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
            }

            private void InitClass() {
                this.columnlngPKExecutionLog = new global::System.Data.DataColumn("lngPKExecutionLog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKExecutionLog);
                this.columnstrExecutionCode = new global::System.Data.DataColumn("strExecutionCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrExecutionCode);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
            }

            public tblExecutionLogRow NewtblExecutionLogRow() { return ((tblExecutionLogRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblExecutionLogRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblExecutionLogRow); }
        }

        public partial class tblExecutionLogRow : global::System.Data.DataRow {
            private tblExecutionLogDataTable tabletblExecutionLog;

            internal tblExecutionLogRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblExecutionLog = ((tblExecutionLogDataTable)(this.Table)); }

            public int lngPKExecutionLog {
                get {
                    try { return ((int)(this[this.tabletblExecutionLog.lngPKExecutionLogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKExecutionLog' in table 'tblExecutionLog' is DBNull.", e); }
                }
                set { this[this.tabletblExecutionLog.lngPKExecutionLogColumn] = value; }
            }

            public string strExecutionCode {
                get {
                    try { return ((string)(this[this.tabletblExecutionLog.strExecutionCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strExecutionCode' in table 'tblExecutionLog' is DBNull.", e); }
                }
                set { this[this.tabletblExecutionLog.strExecutionCodeColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblExecutionLog.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblExecutionLog' is DBNull.", e); }
                }
                set { this[this.tabletblExecutionLog.dtmCreatedColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblExecutionLog.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblExecutionLog' is DBNull.", e); }
                }
                set { this[this.tabletblExecutionLog.lngFKUserColumn] = value; }
            }
        }
    }
}
