// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAEPostStagingSummary : global::System.Data.DataSet {
        private vwAEPostStagingSummaryDataTable tablevwAEPostStagingSummary;

        public dstxAEPostStagingSummary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwAEPostStagingSummaryDataTable vwAEPostStagingSummary { get { return this.tablevwAEPostStagingSummary; } }

        public override global::System.Data.DataSet Clone() {
            dstxAEPostStagingSummary cln = ((dstxAEPostStagingSummary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwAEPostStagingSummary = ((vwAEPostStagingSummaryDataTable)(base.Tables["vwAEPostStagingSummary"]));
            if ((this.tablevwAEPostStagingSummary != null)) {
                this.tablevwAEPostStagingSummary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAEPostStagingSummary";
            this.tablevwAEPostStagingSummary = new vwAEPostStagingSummaryDataTable();
            base.Tables.Add(this.tablevwAEPostStagingSummary);
        }

        public partial class vwAEPostStagingSummaryDataTable : global::System.Data.TypedTableBase<vwAEPostStagingSummaryRow> {
            private global::System.Data.DataColumn columnlngFKSection;
            private global::System.Data.DataColumn columnlngSubmissionsCount;
            private global::System.Data.DataColumn columnlngCommsCount;
            private global::System.Data.DataColumn columndtmLastSyncedWithPensionProvider;
            private global::System.Data.DataColumn columndtmReEnrolmentDate;
            private global::System.Data.DataColumn columndtmThreeYearAnniversary;
            private global::System.Data.DataColumn columnblnAERedeclarationOfComplianceSubmitted;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrPensionFundName;
            private global::System.Data.DataColumn columnstrWarning;

            public vwAEPostStagingSummaryDataTable() {
                this.TableName = "vwAEPostStagingSummary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn lngSubmissionsCountColumn { get { return this.columnlngSubmissionsCount; } }
            public global::System.Data.DataColumn lngCommsCountColumn { get { return this.columnlngCommsCount; } }
            public global::System.Data.DataColumn dtmLastSyncedWithPensionProviderColumn { get { return this.columndtmLastSyncedWithPensionProvider; } }
            public global::System.Data.DataColumn dtmReEnrolmentDateColumn { get { return this.columndtmReEnrolmentDate; } }
            public global::System.Data.DataColumn dtmThreeYearAnniversaryColumn { get { return this.columndtmThreeYearAnniversary; } }
            public global::System.Data.DataColumn blnAERedeclarationOfComplianceSubmittedColumn { get { return this.columnblnAERedeclarationOfComplianceSubmitted; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strPensionFundNameColumn { get { return this.columnstrPensionFundName; } }
            public global::System.Data.DataColumn strWarningColumn { get { return this.columnstrWarning; } }

            public int Count { get { return this.Rows.Count; } }

            public vwAEPostStagingSummaryRow this[int index] { get { return ((vwAEPostStagingSummaryRow)(this.Rows[index])); } }

            public void AddvwAEPostStagingSummaryRow(vwAEPostStagingSummaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwAEPostStagingSummaryDataTable cln = ((vwAEPostStagingSummaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwAEPostStagingSummaryDataTable(); }

            internal void InitVars() {
                this.columnlngFKSection = base.Columns["lngFKSection"];
                this.columnlngSubmissionsCount = base.Columns["lngSubmissionsCount"];
                this.columnlngCommsCount = base.Columns["lngCommsCount"];
                this.columndtmLastSyncedWithPensionProvider = base.Columns["dtmLastSyncedWithPensionProvider"];
                this.columndtmReEnrolmentDate = base.Columns["dtmReEnrolmentDate"];
                this.columndtmThreeYearAnniversary = base.Columns["dtmThreeYearAnniversary"];
                this.columnblnAERedeclarationOfComplianceSubmitted = base.Columns["blnAERedeclarationOfComplianceSubmitted"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrPensionFundName = base.Columns["strPensionFundName"];
                this.columnstrWarning = base.Columns["strWarning"];
            }

            private void InitClass() {
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columnlngSubmissionsCount = new global::System.Data.DataColumn("lngSubmissionsCount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSubmissionsCount);
                this.columnlngCommsCount = new global::System.Data.DataColumn("lngCommsCount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCommsCount);
                this.columndtmLastSyncedWithPensionProvider = new global::System.Data.DataColumn("dtmLastSyncedWithPensionProvider", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLastSyncedWithPensionProvider);
                this.columndtmReEnrolmentDate = new global::System.Data.DataColumn("dtmReEnrolmentDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmReEnrolmentDate);
                this.columndtmThreeYearAnniversary = new global::System.Data.DataColumn("dtmThreeYearAnniversary", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmThreeYearAnniversary);
                this.columnblnAERedeclarationOfComplianceSubmitted = new global::System.Data.DataColumn("blnAERedeclarationOfComplianceSubmitted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAERedeclarationOfComplianceSubmitted);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrPensionFundName = new global::System.Data.DataColumn("strPensionFundName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionFundName);
                this.columnstrWarning = new global::System.Data.DataColumn("strWarning", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWarning);
            }

            public vwAEPostStagingSummaryRow NewvwAEPostStagingSummaryRow() { return ((vwAEPostStagingSummaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwAEPostStagingSummaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwAEPostStagingSummaryRow); }
        }

        public partial class vwAEPostStagingSummaryRow : global::System.Data.DataRow {
            private vwAEPostStagingSummaryDataTable tablevwAEPostStagingSummary;

            internal vwAEPostStagingSummaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwAEPostStagingSummary = ((vwAEPostStagingSummaryDataTable)(this.Table)); }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tablevwAEPostStagingSummary.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.lngFKSectionColumn] = value; }
            }

            public int lngSubmissionsCount {
                get {
                    try { return ((int)(this[this.tablevwAEPostStagingSummary.lngSubmissionsCountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSubmissionsCount' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.lngSubmissionsCountColumn] = value; }
            }

            public int lngCommsCount {
                get {
                    try { return ((int)(this[this.tablevwAEPostStagingSummary.lngCommsCountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngCommsCount' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.lngCommsCountColumn] = value; }
            }

            public global::System.DateTime dtmLastSyncedWithPensionProvider {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEPostStagingSummary.dtmLastSyncedWithPensionProviderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLastSyncedWithPensionProvider' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.dtmLastSyncedWithPensionProviderColumn] = value; }
            }

            public global::System.DateTime dtmReEnrolmentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEPostStagingSummary.dtmReEnrolmentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmReEnrolmentDate' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.dtmReEnrolmentDateColumn] = value; }
            }

            public global::System.DateTime dtmThreeYearAnniversary {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAEPostStagingSummary.dtmThreeYearAnniversaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmThreeYearAnniversary' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.dtmThreeYearAnniversaryColumn] = value; }
            }

            public bool blnAERedeclarationOfComplianceSubmitted {
                get {
                    try { return ((bool)(this[this.tablevwAEPostStagingSummary.blnAERedeclarationOfComplianceSubmittedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAERedeclarationOfComplianceSubmitted' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.blnAERedeclarationOfComplianceSubmittedColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwAEPostStagingSummary.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.strCompanyNameColumn] = value; }
            }

            public string strPensionFundName {
                get {
                    try { return ((string)(this[this.tablevwAEPostStagingSummary.strPensionFundNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionFundName' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.strPensionFundNameColumn] = value; }
            }

            public string strWarning {
                get {
                    try { return ((string)(this[this.tablevwAEPostStagingSummary.strWarningColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWarning' in table 'vwAEPostStagingSummary' is DBNull.", e); }
                }
                set { this[this.tablevwAEPostStagingSummary.strWarningColumn] = value; }
            }
        }
    }
}
