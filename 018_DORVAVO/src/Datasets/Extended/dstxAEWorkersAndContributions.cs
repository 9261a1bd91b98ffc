// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAEWorkersAndContributions : global::System.Data.DataSet {
        private vwAEWorkersAndContributionsDataTable tablevwAEWorkersAndContributions;

        public dstxAEWorkersAndContributions() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwAEWorkersAndContributionsDataTable vwAEWorkersAndContributions { get { return this.tablevwAEWorkersAndContributions; } }

        public override global::System.Data.DataSet Clone() {
            dstxAEWorkersAndContributions cln = ((dstxAEWorkersAndContributions)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwAEWorkersAndContributions = ((vwAEWorkersAndContributionsDataTable)(base.Tables["vwAEWorkersAndContributions"]));
            if ((this.tablevwAEWorkersAndContributions != null)) {
                this.tablevwAEWorkersAndContributions.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAEWorkersAndContributions";
            this.tablevwAEWorkersAndContributions = new vwAEWorkersAndContributionsDataTable();
            base.Tables.Add(this.tablevwAEWorkersAndContributions);
        }

        public partial class vwAEWorkersAndContributionsDataTable : global::System.Data.TypedTableBase<vwAEWorkersAndContributionsRow> {
            private global::System.Data.DataColumn columnlngTaxWM;
            private global::System.Data.DataColumn columnlngFKLUPayFrequency;
            private global::System.Data.DataColumn columnstrBeneficiaryType;
            private global::System.Data.DataColumn columnblnEnrolWorkers;
            private global::System.Data.DataColumn columnlngFKBeneficiary;
            private global::System.Data.DataColumn columnlngFKPensionFund;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columnlngenmSubmissionStatus;

            public vwAEWorkersAndContributionsDataTable() {
                this.TableName = "vwAEWorkersAndContributions";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngTaxWMColumn { get { return this.columnlngTaxWM; } }
            public global::System.Data.DataColumn lngFKLUPayFrequencyColumn { get { return this.columnlngFKLUPayFrequency; } }
            public global::System.Data.DataColumn strBeneficiaryTypeColumn { get { return this.columnstrBeneficiaryType; } }
            public global::System.Data.DataColumn blnEnrolWorkersColumn { get { return this.columnblnEnrolWorkers; } }
            public global::System.Data.DataColumn lngFKBeneficiaryColumn { get { return this.columnlngFKBeneficiary; } }
            public global::System.Data.DataColumn lngFKPensionFundColumn { get { return this.columnlngFKPensionFund; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn lngenmSubmissionStatusColumn { get { return this.columnlngenmSubmissionStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public vwAEWorkersAndContributionsRow this[int index] { get { return ((vwAEWorkersAndContributionsRow)(this.Rows[index])); } }

            public void AddvwAEWorkersAndContributionsRow(vwAEWorkersAndContributionsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwAEWorkersAndContributionsDataTable cln = ((vwAEWorkersAndContributionsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwAEWorkersAndContributionsDataTable(); }

            internal void InitVars() {
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnstrBeneficiaryType = base.Columns["strBeneficiaryType"];
                this.columnblnEnrolWorkers = base.Columns["blnEnrolWorkers"];
                this.columnlngFKBeneficiary = base.Columns["lngFKBeneficiary"];
                this.columnlngFKPensionFund = base.Columns["lngFKPensionFund"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columnlngenmSubmissionStatus = base.Columns["lngenmSubmissionStatus"];
            }

            private void InitClass() {
                this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxWM);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnstrBeneficiaryType = new global::System.Data.DataColumn("strBeneficiaryType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryType);
                this.columnblnEnrolWorkers = new global::System.Data.DataColumn("blnEnrolWorkers", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEnrolWorkers);
                this.columnlngFKBeneficiary = new global::System.Data.DataColumn("lngFKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBeneficiary);
                this.columnlngFKPensionFund = new global::System.Data.DataColumn("lngFKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionFund);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngenmSubmissionStatus = new global::System.Data.DataColumn("lngenmSubmissionStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmSubmissionStatus);
            }

            public vwAEWorkersAndContributionsRow NewvwAEWorkersAndContributionsRow() { return ((vwAEWorkersAndContributionsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwAEWorkersAndContributionsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwAEWorkersAndContributionsRow); }
        }

        public partial class vwAEWorkersAndContributionsRow : global::System.Data.DataRow {
            private vwAEWorkersAndContributionsDataTable tablevwAEWorkersAndContributions;

            internal vwAEWorkersAndContributionsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwAEWorkersAndContributions = ((vwAEWorkersAndContributionsDataTable)(this.Table)); }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tablevwAEWorkersAndContributions.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'vwAEWorkersAndContributions' is DBNull.", e); }
                }
                set { this[this.tablevwAEWorkersAndContributions.lngTaxWMColumn] = value; }
            }

            public int lngFKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tablevwAEWorkersAndContributions.lngFKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayFrequency' in table 'vwAEWorkersAndContributions' is DBNull.", e); }
                }
                set { this[this.tablevwAEWorkersAndContributions.lngFKLUPayFrequencyColumn] = value; }
            }

            public string strBeneficiaryType {
                get {
                    try { return ((string)(this[this.tablevwAEWorkersAndContributions.strBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryType' in table 'vwAEWorkersAndContributions' is DBNull.", e); }
                }
                set { this[this.tablevwAEWorkersAndContributions.strBeneficiaryTypeColumn] = value; }
            }

            public bool blnEnrolWorkers {
                get {
                    try { return ((bool)(this[this.tablevwAEWorkersAndContributions.blnEnrolWorkersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEnrolWorkers' in table 'vwAEWorkersAndContributions' is DBNull.", e); }
                }
                set { this[this.tablevwAEWorkersAndContributions.blnEnrolWorkersColumn] = value; }
            }

            public int lngFKBeneficiary {
                get {
                    try { return ((int)(this[this.tablevwAEWorkersAndContributions.lngFKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBeneficiary' in table 'vwAEWorkersAndContributions' is DBNull.", e); }
                }
                set { this[this.tablevwAEWorkersAndContributions.lngFKBeneficiaryColumn] = value; }
            }

            public int lngFKPensionFund {
                get {
                    try { return ((int)(this[this.tablevwAEWorkersAndContributions.lngFKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionFund' in table 'vwAEWorkersAndContributions' is DBNull.", e); }
                }
                set { this[this.tablevwAEWorkersAndContributions.lngFKPensionFundColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwAEWorkersAndContributions.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwAEWorkersAndContributions' is DBNull.", e); }
                }
                set { this[this.tablevwAEWorkersAndContributions.lngPKCompanyColumn] = value; }
            }

            public int lngenmSubmissionStatus {
                get {
                    try { return ((int)(this[this.tablevwAEWorkersAndContributions.lngenmSubmissionStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmSubmissionStatus' in table 'vwAEWorkersAndContributions' is DBNull.", e); }
                }
                set { this[this.tablevwAEWorkersAndContributions.lngenmSubmissionStatusColumn] = value; }
            }
        }
    }
}
