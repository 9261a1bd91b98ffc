// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstReportFPSSubmission : global::System.Data.DataSet {
        private tblReportFPSSubmissionDataTable tabletblReportFPSSubmission;

        public dstReportFPSSubmission() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblReportFPSSubmissionDataTable tblReportFPSSubmission { get { return this.tabletblReportFPSSubmission; } }

        public override global::System.Data.DataSet Clone() {
            dstReportFPSSubmission cln = ((dstReportFPSSubmission)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblReportFPSSubmission = ((tblReportFPSSubmissionDataTable)(base.Tables["tblReportFPSSubmission"]));
            if ((this.tabletblReportFPSSubmission != null)) {
                this.tabletblReportFPSSubmission.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstReportFPSSubmission";
            this.tabletblReportFPSSubmission = new tblReportFPSSubmissionDataTable();
            base.Tables.Add(this.tabletblReportFPSSubmission);
        }

        public partial class tblReportFPSSubmissionDataTable : global::System.Data.TypedTableBase<tblReportFPSSubmissionRow> {
            private global::System.Data.DataColumn columnlngPKReportFPSSubmission;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columndtmLastFPSDateTime;
            private global::System.Data.DataColumn columndtmLastCalculationDateTime;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnlngFromPeriod;
            private global::System.Data.DataColumn columnlngToPeriod;

            public tblReportFPSSubmissionDataTable() {
                this.TableName = "tblReportFPSSubmission";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKReportFPSSubmissionColumn { get { return this.columnlngPKReportFPSSubmission; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn dtmLastFPSDateTimeColumn { get { return this.columndtmLastFPSDateTime; } }
            public global::System.Data.DataColumn dtmLastCalculationDateTimeColumn { get { return this.columndtmLastCalculationDateTime; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn lngFromPeriodColumn { get { return this.columnlngFromPeriod; } }
            public global::System.Data.DataColumn lngToPeriodColumn { get { return this.columnlngToPeriod; } }

            public int Count { get { return this.Rows.Count; } }

            public tblReportFPSSubmissionRow this[int index] { get { return ((tblReportFPSSubmissionRow)(this.Rows[index])); } }

            public void AddtblReportFPSSubmissionRow(tblReportFPSSubmissionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblReportFPSSubmissionDataTable cln = ((tblReportFPSSubmissionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblReportFPSSubmissionDataTable(); }

            internal void InitVars() {
                this.columnlngPKReportFPSSubmission = base.Columns["lngPKReportFPSSubmission"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columndtmLastFPSDateTime = base.Columns["dtmLastFPSDateTime"];
                this.columndtmLastCalculationDateTime = base.Columns["dtmLastCalculationDateTime"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnlngFromPeriod = base.Columns["lngFromPeriod"];
                this.columnlngToPeriod = base.Columns["lngToPeriod"];
            }

            private void InitClass() {
                this.columnlngPKReportFPSSubmission = new global::System.Data.DataColumn("lngPKReportFPSSubmission", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKReportFPSSubmission);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columndtmLastFPSDateTime = new global::System.Data.DataColumn("dtmLastFPSDateTime", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLastFPSDateTime);
                this.columndtmLastCalculationDateTime = new global::System.Data.DataColumn("dtmLastCalculationDateTime", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLastCalculationDateTime);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnlngFromPeriod = new global::System.Data.DataColumn("lngFromPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFromPeriod);
                this.columnlngToPeriod = new global::System.Data.DataColumn("lngToPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngToPeriod);
            }

            public tblReportFPSSubmissionRow NewtblReportFPSSubmissionRow() { return ((tblReportFPSSubmissionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblReportFPSSubmissionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblReportFPSSubmissionRow); }
        }

        public partial class tblReportFPSSubmissionRow : global::System.Data.DataRow {
            private tblReportFPSSubmissionDataTable tabletblReportFPSSubmission;

            internal tblReportFPSSubmissionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblReportFPSSubmission = ((tblReportFPSSubmissionDataTable)(this.Table)); }

            public int lngPKReportFPSSubmission {
                get {
                    try { return ((int)(this[this.tabletblReportFPSSubmission.lngPKReportFPSSubmissionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKReportFPSSubmission' in table 'tblReportFPSSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblReportFPSSubmission.lngPKReportFPSSubmissionColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblReportFPSSubmission.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblReportFPSSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblReportFPSSubmission.lngFKCompanyColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblReportFPSSubmission.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblReportFPSSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblReportFPSSubmission.lngFKUserColumn] = value; }
            }

            public global::System.DateTime dtmLastFPSDateTime {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblReportFPSSubmission.dtmLastFPSDateTimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLastFPSDateTime' in table 'tblReportFPSSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblReportFPSSubmission.dtmLastFPSDateTimeColumn] = value; }
            }

            public global::System.DateTime dtmLastCalculationDateTime {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblReportFPSSubmission.dtmLastCalculationDateTimeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLastCalculationDateTime' in table 'tblReportFPSSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblReportFPSSubmission.dtmLastCalculationDateTimeColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tabletblReportFPSSubmission.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'tblReportFPSSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblReportFPSSubmission.strPayFrequencyColumn] = value; }
            }

            public int lngFromPeriod {
                get {
                    try { return ((int)(this[this.tabletblReportFPSSubmission.lngFromPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFromPeriod' in table 'tblReportFPSSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblReportFPSSubmission.lngFromPeriodColumn] = value; }
            }

            public int lngToPeriod {
                get {
                    try { return ((int)(this[this.tabletblReportFPSSubmission.lngToPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngToPeriod' in table 'tblReportFPSSubmission' is DBNull.", e); }
                }
                set { this[this.tabletblReportFPSSubmission.lngToPeriodColumn] = value; }
            }
        }
    }
}
