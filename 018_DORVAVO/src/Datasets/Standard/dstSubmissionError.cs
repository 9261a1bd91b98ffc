// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstSubmissionError : global::System.Data.DataSet {
        private tblSubmissionErrorDataTable tabletblSubmissionError;

        public dstSubmissionError() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblSubmissionErrorDataTable tblSubmissionError { get { return this.tabletblSubmissionError; } }

        public override global::System.Data.DataSet Clone() {
            dstSubmissionError cln = ((dstSubmissionError)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblSubmissionError = ((tblSubmissionErrorDataTable)(base.Tables["tblSubmissionError"]));
            if ((this.tabletblSubmissionError != null)) {
                this.tabletblSubmissionError.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstSubmissionError";
            this.tabletblSubmissionError = new tblSubmissionErrorDataTable();
            base.Tables.Add(this.tabletblSubmissionError);
        }

        public partial class tblSubmissionErrorDataTable : global::System.Data.TypedTableBase<tblSubmissionErrorRow> {
            private global::System.Data.DataColumn columnlngPKSubmissionError;
            private global::System.Data.DataColumn columnlngFKSubmissionLink;
            private global::System.Data.DataColumn columnstrErrorCode;
            private global::System.Data.DataColumn columnstrErrorMessage;
            private global::System.Data.DataColumn columnlngenmRelatedTable;
            private global::System.Data.DataColumn columnlngenmResubmitted;

            public tblSubmissionErrorDataTable() {
                this.TableName = "tblSubmissionError";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKSubmissionErrorColumn { get { return this.columnlngPKSubmissionError; } }
            public global::System.Data.DataColumn lngFKSubmissionLinkColumn { get { return this.columnlngFKSubmissionLink; } }
            public global::System.Data.DataColumn strErrorCodeColumn { get { return this.columnstrErrorCode; } }
            public global::System.Data.DataColumn strErrorMessageColumn { get { return this.columnstrErrorMessage; } }
            public global::System.Data.DataColumn lngenmRelatedTableColumn { get { return this.columnlngenmRelatedTable; } }
            public global::System.Data.DataColumn lngenmResubmittedColumn { get { return this.columnlngenmResubmitted; } }

            public int Count { get { return this.Rows.Count; } }

            public tblSubmissionErrorRow this[int index] { get { return ((tblSubmissionErrorRow)(this.Rows[index])); } }

            public void AddtblSubmissionErrorRow(tblSubmissionErrorRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblSubmissionErrorDataTable cln = ((tblSubmissionErrorDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblSubmissionErrorDataTable(); }

            internal void InitVars() {
                this.columnlngPKSubmissionError = base.Columns["lngPKSubmissionError"];
                this.columnlngFKSubmissionLink = base.Columns["lngFKSubmissionLink"];
                this.columnstrErrorCode = base.Columns["strErrorCode"];
                this.columnstrErrorMessage = base.Columns["strErrorMessage"];
                this.columnlngenmRelatedTable = base.Columns["lngenmRelatedTable"];
                this.columnlngenmResubmitted = base.Columns["lngenmResubmitted"];
            }

            private void InitClass() {
                this.columnlngPKSubmissionError = new global::System.Data.DataColumn("lngPKSubmissionError", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSubmissionError);
                this.columnlngFKSubmissionLink = new global::System.Data.DataColumn("lngFKSubmissionLink", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSubmissionLink);
                this.columnstrErrorCode = new global::System.Data.DataColumn("strErrorCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorCode);
                this.columnstrErrorMessage = new global::System.Data.DataColumn("strErrorMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrErrorMessage);
                this.columnlngenmRelatedTable = new global::System.Data.DataColumn("lngenmRelatedTable", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRelatedTable);
                this.columnlngenmResubmitted = new global::System.Data.DataColumn("lngenmResubmitted", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmResubmitted);
            }

            public tblSubmissionErrorRow NewtblSubmissionErrorRow() { return ((tblSubmissionErrorRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblSubmissionErrorRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblSubmissionErrorRow); }
        }

        public partial class tblSubmissionErrorRow : global::System.Data.DataRow {
            private tblSubmissionErrorDataTable tabletblSubmissionError;

            internal tblSubmissionErrorRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblSubmissionError = ((tblSubmissionErrorDataTable)(this.Table)); }

            public int lngPKSubmissionError {
                get {
                    try { return ((int)(this[this.tabletblSubmissionError.lngPKSubmissionErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSubmissionError' in table 'tblSubmissionError' is DBNull.", e); }
                }
                set { this[this.tabletblSubmissionError.lngPKSubmissionErrorColumn] = value; }
            }

            public int lngFKSubmissionLink {
                get {
                    try { return ((int)(this[this.tabletblSubmissionError.lngFKSubmissionLinkColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSubmissionLink' in table 'tblSubmissionError' is DBNull.", e); }
                }
                set { this[this.tabletblSubmissionError.lngFKSubmissionLinkColumn] = value; }
            }

            public string strErrorCode {
                get {
                    try { return ((string)(this[this.tabletblSubmissionError.strErrorCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorCode' in table 'tblSubmissionError' is DBNull.", e); }
                }
                set { this[this.tabletblSubmissionError.strErrorCodeColumn] = value; }
            }

            public string strErrorMessage {
                get {
                    try { return ((string)(this[this.tabletblSubmissionError.strErrorMessageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strErrorMessage' in table 'tblSubmissionError' is DBNull.", e); }
                }
                set { this[this.tabletblSubmissionError.strErrorMessageColumn] = value; }
            }

            public int lngenmRelatedTable {
                get {
                    try { return ((int)(this[this.tabletblSubmissionError.lngenmRelatedTableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRelatedTable' in table 'tblSubmissionError' is DBNull.", e); }
                }
                set { this[this.tabletblSubmissionError.lngenmRelatedTableColumn] = value; }
            }

            public int lngenmResubmitted {
                get {
                    try { return ((int)(this[this.tabletblSubmissionError.lngenmResubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmResubmitted' in table 'tblSubmissionError' is DBNull.", e); }
                }
                set { this[this.tabletblSubmissionError.lngenmResubmittedColumn] = value; }
            }
        }
    }
}
