// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstSubmission : global::System.Data.DataSet {
        private tblSubmissionDataTable tabletblSubmission;

        public dstSubmission() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblSubmissionDataTable tblSubmission { get { return this.tabletblSubmission; } }

        public override global::System.Data.DataSet Clone() {
            dstSubmission cln = ((dstSubmission)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblSubmission = ((tblSubmissionDataTable)(base.Tables["tblSubmission"]));
            if ((this.tabletblSubmission != null)) {
                this.tabletblSubmission.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstSubmission";
            this.tabletblSubmission = new tblSubmissionDataTable();
            base.Tables.Add(this.tabletblSubmission);
        }

        public partial class tblSubmissionDataTable : global::System.Data.TypedTableBase<tblSubmissionRow> {
            private global::System.Data.DataColumn columnlngPKSubmission;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columndtmFBIScheduleDateTime;
            private global::System.Data.DataColumn columnstrEOYFileName;

            public tblSubmissionDataTable() {
                this.TableName = "tblSubmission";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKSubmissionColumn { get { return this.columnlngPKSubmission; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn dtmFBIScheduleDateTimeColumn { get { return this.columndtmFBIScheduleDateTime; } }
            public global::System.Data.DataColumn strEOYFileNameColumn { get { return this.columnstrEOYFileName; } }

            public int Count { get { return this.Rows.Count; } }

            public tblSubmissionRow this[int index] { get { return ((tblSubmissionRow)(this.Rows[index])); } }

            public void AddtblSubmissionRow(tblSubmissionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblSubmissionDataTable cln = ((tblSubmissionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblSubmissionDataTable(); }

            internal void InitVars() {
                this.columnlngPKSubmission = base.Columns["lngPKSubmission"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columndtmFBIScheduleDateTime = base.Columns["dtmFBIScheduleDateTime"];
                this.columnstrEOYFileName = base.Columns["strEOYFileName"];
            }

            private void InitClass() {
                this.columnlngPKSubmission = new global::System.Data.DataColumn("lngPKSubmission", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSubmission);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columndtmFBIScheduleDateTime = new global::System.Data.DataColumn("dtmFBIScheduleDateTime", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmFBIScheduleDateTime);
                this.columnstrEOYFileName = new global::System.Data.DataColumn("strEOYFileName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYFileName);
            }

            public tblSubmissionRow NewtblSubmissionRow() { return ((tblSubmissionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblSubmissionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblSubmissionRow); }
        }

        public partial class tblSubmissionRow : global::System.Data.DataRow {
            private tblSubmissionDataTable tabletblSubmission;

            internal tblSubmissionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblSubmission = ((tblSubmissionDataTable)(this.Table)); }

            public int lngPKSubmission {
                get {
                    try { return ((int)(this[this.tabletblSubmission.lngPKSubmissionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSubmission' in table 'tblSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblSubmission.lngPKSubmissionColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblSubmission.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblSubmission.lngFKCompanyColumn] = value; }
            }

            public global::System.DateTime dtmFBIScheduleDateTime {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblSubmission.dtmFBIScheduleDateTimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmFBIScheduleDateTime' in table 'tblSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblSubmission.dtmFBIScheduleDateTimeColumn] = value; }
            }

            public string strEOYFileName {
                get {
                    try { return ((string)(this[this.tabletblSubmission.strEOYFileNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYFileName' in table 'tblSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblSubmission.strEOYFileNameColumn] = value; }
            }
        }
    }
}
