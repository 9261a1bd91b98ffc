// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPensionProviderAPISubmission : global::System.Data.DataSet {
        private vwPensionProviderAPISubmissionDataTable tablevwPensionProviderAPISubmission;

        public dstxPensionProviderAPISubmission() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPensionProviderAPISubmissionDataTable vwPensionProviderAPISubmission { get { return this.tablevwPensionProviderAPISubmission; } }

        public override global::System.Data.DataSet Clone() {
            dstxPensionProviderAPISubmission cln = ((dstxPensionProviderAPISubmission)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPensionProviderAPISubmission = ((vwPensionProviderAPISubmissionDataTable)(base.Tables["vwPensionProviderAPISubmission"]));
            if ((this.tablevwPensionProviderAPISubmission != null)) {
                this.tablevwPensionProviderAPISubmission.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPensionProviderAPISubmission";
            this.tablevwPensionProviderAPISubmission = new vwPensionProviderAPISubmissionDataTable();
            base.Tables.Add(this.tablevwPensionProviderAPISubmission);
        }

        public partial class vwPensionProviderAPISubmissionDataTable : global::System.Data.TypedTableBase<vwPensionProviderAPISubmissionRow> {
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnlngPKSection;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnlngenmDestination;
            private global::System.Data.DataColumn columnlngenmStatus;
            private global::System.Data.DataColumn columnlngenmFilesubmissionType;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnlngTaxPeriod;
            private global::System.Data.DataColumn columnlngPKTransaction;
            private global::System.Data.DataColumn columnstrXMLPath;
            private global::System.Data.DataColumn columnstrJobId;
            private global::System.Data.DataColumn columndtmDateCreated;

            public vwPensionProviderAPISubmissionDataTable() {
                this.TableName = "vwPensionProviderAPISubmission";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn lngPKSectionColumn { get { return this.columnlngPKSection; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn lngenmDestinationColumn { get { return this.columnlngenmDestination; } }
            public global::System.Data.DataColumn lngenmStatusColumn { get { return this.columnlngenmStatus; } }
            public global::System.Data.DataColumn lngenmFilesubmissionTypeColumn { get { return this.columnlngenmFilesubmissionType; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn lngTaxPeriodColumn { get { return this.columnlngTaxPeriod; } }
            public global::System.Data.DataColumn lngPKTransactionColumn { get { return this.columnlngPKTransaction; } }
            public global::System.Data.DataColumn strXMLPathColumn { get { return this.columnstrXMLPath; } }
            public global::System.Data.DataColumn strJobIdColumn { get { return this.columnstrJobId; } }
            public global::System.Data.DataColumn dtmDateCreatedColumn { get { return this.columndtmDateCreated; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPensionProviderAPISubmissionRow this[int index] { get { return ((vwPensionProviderAPISubmissionRow)(this.Rows[index])); } }

            public void AddvwPensionProviderAPISubmissionRow(vwPensionProviderAPISubmissionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPensionProviderAPISubmissionDataTable cln = ((vwPensionProviderAPISubmissionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPensionProviderAPISubmissionDataTable(); }

            internal void InitVars() {
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnlngPKSection = base.Columns["lngPKSection"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnlngenmDestination = base.Columns["lngenmDestination"];
                this.columnlngenmStatus = base.Columns["lngenmStatus"];
                this.columnlngenmFilesubmissionType = base.Columns["lngenmFilesubmissionType"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnlngTaxPeriod = base.Columns["lngTaxPeriod"];
                this.columnlngPKTransaction = base.Columns["lngPKTransaction"];
                this.columnstrXMLPath = base.Columns["strXMLPath"];
                this.columnstrJobId = base.Columns["strJobId"];
                this.columndtmDateCreated = base.Columns["dtmDateCreated"];
            }

            private void InitClass() {
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnlngPKSection = new global::System.Data.DataColumn("lngPKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKSection);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngenmDestination = new global::System.Data.DataColumn("lngenmDestination", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmDestination);
                this.columnlngenmStatus = new global::System.Data.DataColumn("lngenmStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmStatus);
                this.columnlngenmFilesubmissionType = new global::System.Data.DataColumn("lngenmFilesubmissionType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmFilesubmissionType);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnlngTaxPeriod = new global::System.Data.DataColumn("lngTaxPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxPeriod);
                this.columnlngPKTransaction = new global::System.Data.DataColumn("lngPKTransaction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTransaction);
                this.columnstrXMLPath = new global::System.Data.DataColumn("strXMLPath", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrXMLPath);
                this.columnstrJobId = new global::System.Data.DataColumn("strJobId", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrJobId);
                this.columndtmDateCreated = new global::System.Data.DataColumn("dtmDateCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateCreated);
            }

            public vwPensionProviderAPISubmissionRow NewvwPensionProviderAPISubmissionRow() { return ((vwPensionProviderAPISubmissionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPensionProviderAPISubmissionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPensionProviderAPISubmissionRow); }
        }

        public partial class vwPensionProviderAPISubmissionRow : global::System.Data.DataRow {
            private vwPensionProviderAPISubmissionDataTable tablevwPensionProviderAPISubmission;

            internal vwPensionProviderAPISubmissionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPensionProviderAPISubmission = ((vwPensionProviderAPISubmissionDataTable)(this.Table)); }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwPensionProviderAPISubmission.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.strCompanyNameColumn] = value; }
            }

            public int lngPKSection {
                get {
                    try { return ((int)(this[this.tablevwPensionProviderAPISubmission.lngPKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKSection' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.lngPKSectionColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwPensionProviderAPISubmission.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.lngPKCompanyColumn] = value; }
            }

            public int lngenmDestination {
                get {
                    try { return ((int)(this[this.tablevwPensionProviderAPISubmission.lngenmDestinationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmDestination' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.lngenmDestinationColumn] = value; }
            }

            public int lngenmStatus {
                get {
                    try { return ((int)(this[this.tablevwPensionProviderAPISubmission.lngenmStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmStatus' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.lngenmStatusColumn] = value; }
            }

            public int lngenmFilesubmissionType {
                get {
                    try { return ((int)(this[this.tablevwPensionProviderAPISubmission.lngenmFilesubmissionTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmFilesubmissionType' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.lngenmFilesubmissionTypeColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tablevwPensionProviderAPISubmission.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.strPayFrequencyColumn] = value; }
            }

            public int lngTaxPeriod {
                get {
                    try { return ((int)(this[this.tablevwPensionProviderAPISubmission.lngTaxPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxPeriod' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.lngTaxPeriodColumn] = value; }
            }

            public int lngPKTransaction {
                get {
                    try { return ((int)(this[this.tablevwPensionProviderAPISubmission.lngPKTransactionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTransaction' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.lngPKTransactionColumn] = value; }
            }

            public string strXMLPath {
                get {
                    try { return ((string)(this[this.tablevwPensionProviderAPISubmission.strXMLPathColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strXMLPath' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.strXMLPathColumn] = value; }
            }

            public string strJobId {
                get {
                    try { return ((string)(this[this.tablevwPensionProviderAPISubmission.strJobIdColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strJobId' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.strJobIdColumn] = value; }
            }

            public global::System.DateTime dtmDateCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPensionProviderAPISubmission.dtmDateCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateCreated' in table 'vwPensionProviderAPISubmission' is DBNull.", e); }
                }
                set { this[this.tablevwPensionProviderAPISubmission.dtmDateCreatedColumn] = value; }
            }
        }
    }
}
