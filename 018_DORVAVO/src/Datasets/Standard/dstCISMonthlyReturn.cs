// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCISMonthlyReturn : global::System.Data.DataSet {
        private tblCISMonthlyReturnDataTable tabletblCISMonthlyReturn;

        public dstCISMonthlyReturn() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCISMonthlyReturnDataTable tblCISMonthlyReturn { get { return this.tabletblCISMonthlyReturn; } }

        public override global::System.Data.DataSet Clone() {
            dstCISMonthlyReturn cln = ((dstCISMonthlyReturn)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCISMonthlyReturn = ((tblCISMonthlyReturnDataTable)(base.Tables["tblCISMonthlyReturn"]));
            if ((this.tabletblCISMonthlyReturn != null)) {
                this.tabletblCISMonthlyReturn.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCISMonthlyReturn";
            this.tabletblCISMonthlyReturn = new tblCISMonthlyReturnDataTable();
            base.Tables.Add(this.tabletblCISMonthlyReturn);
        }

        public partial class tblCISMonthlyReturnDataTable : global::System.Data.TypedTableBase<tblCISMonthlyReturnRow> {
            private global::System.Data.DataColumn columnlngPKCISMonthlyReturn;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnblnNilReturnIndicator;
            private global::System.Data.DataColumn columnblnEmploymentStatus;
            private global::System.Data.DataColumn columnblnSubcontractorVerification;
            private global::System.Data.DataColumn columnblnInformationCorrect;
            private global::System.Data.DataColumn columnblnInactivityIndicator;

            public tblCISMonthlyReturnDataTable() {
                this.TableName = "tblCISMonthlyReturn";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCISMonthlyReturnColumn { get { return this.columnlngPKCISMonthlyReturn; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn blnNilReturnIndicatorColumn { get { return this.columnblnNilReturnIndicator; } }
            public global::System.Data.DataColumn blnEmploymentStatusColumn { get { return this.columnblnEmploymentStatus; } }
            public global::System.Data.DataColumn blnSubcontractorVerificationColumn { get { return this.columnblnSubcontractorVerification; } }
            public global::System.Data.DataColumn blnInformationCorrectColumn { get { return this.columnblnInformationCorrect; } }
            public global::System.Data.DataColumn blnInactivityIndicatorColumn { get { return this.columnblnInactivityIndicator; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCISMonthlyReturnRow this[int index] { get { return ((tblCISMonthlyReturnRow)(this.Rows[index])); } }

            public void AddtblCISMonthlyReturnRow(tblCISMonthlyReturnRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCISMonthlyReturnDataTable cln = ((tblCISMonthlyReturnDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCISMonthlyReturnDataTable(); }

            internal void InitVars() {
                this.columnlngPKCISMonthlyReturn = base.Columns["lngPKCISMonthlyReturn"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnblnNilReturnIndicator = base.Columns["blnNilReturnIndicator"];
                this.columnblnEmploymentStatus = base.Columns["blnEmploymentStatus"];
                this.columnblnSubcontractorVerification = base.Columns["blnSubcontractorVerification"];
                this.columnblnInformationCorrect = base.Columns["blnInformationCorrect"];
                this.columnblnInactivityIndicator = base.Columns["blnInactivityIndicator"];
            }

            private void InitClass() {
                this.columnlngPKCISMonthlyReturn = new global::System.Data.DataColumn("lngPKCISMonthlyReturn", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCISMonthlyReturn);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnblnNilReturnIndicator = new global::System.Data.DataColumn("blnNilReturnIndicator", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNilReturnIndicator);
                this.columnblnEmploymentStatus = new global::System.Data.DataColumn("blnEmploymentStatus", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmploymentStatus);
                this.columnblnSubcontractorVerification = new global::System.Data.DataColumn("blnSubcontractorVerification", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSubcontractorVerification);
                this.columnblnInformationCorrect = new global::System.Data.DataColumn("blnInformationCorrect", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnInformationCorrect);
                this.columnblnInactivityIndicator = new global::System.Data.DataColumn("blnInactivityIndicator", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnInactivityIndicator);
            }

            public tblCISMonthlyReturnRow NewtblCISMonthlyReturnRow() { return ((tblCISMonthlyReturnRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCISMonthlyReturnRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCISMonthlyReturnRow); }
        }

        public partial class tblCISMonthlyReturnRow : global::System.Data.DataRow {
            private tblCISMonthlyReturnDataTable tabletblCISMonthlyReturn;

            internal tblCISMonthlyReturnRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCISMonthlyReturn = ((tblCISMonthlyReturnDataTable)(this.Table)); }

            public int lngPKCISMonthlyReturn {
                get {
                    try { return ((int)(this[this.tabletblCISMonthlyReturn.lngPKCISMonthlyReturnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCISMonthlyReturn' in table 'tblCISMonthlyReturn' is DBNull.", e); }
                }
                set { this[this.tabletblCISMonthlyReturn.lngPKCISMonthlyReturnColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCISMonthlyReturn.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCISMonthlyReturn' is DBNull.", e); }
                }
                set { this[this.tabletblCISMonthlyReturn.lngFKCompanyColumn] = value; }
            }

            public bool blnNilReturnIndicator {
                get {
                    try { return ((bool)(this[this.tabletblCISMonthlyReturn.blnNilReturnIndicatorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNilReturnIndicator' in table 'tblCISMonthlyReturn' is DBNull.", e); }
                }
                set { this[this.tabletblCISMonthlyReturn.blnNilReturnIndicatorColumn] = value; }
            }

            public bool blnEmploymentStatus {
                get {
                    try { return ((bool)(this[this.tabletblCISMonthlyReturn.blnEmploymentStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmploymentStatus' in table 'tblCISMonthlyReturn' is DBNull.", e); }
                }
                set { this[this.tabletblCISMonthlyReturn.blnEmploymentStatusColumn] = value; }
            }

            public bool blnSubcontractorVerification {
                get {
                    try { return ((bool)(this[this.tabletblCISMonthlyReturn.blnSubcontractorVerificationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSubcontractorVerification' in table 'tblCISMonthlyReturn' is DBNull.", e); }
                }
                set { this[this.tabletblCISMonthlyReturn.blnSubcontractorVerificationColumn] = value; }
            }

            public bool blnInformationCorrect {
                get {
                    try { return ((bool)(this[this.tabletblCISMonthlyReturn.blnInformationCorrectColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnInformationCorrect' in table 'tblCISMonthlyReturn' is DBNull.", e); }
                }
                set { this[this.tabletblCISMonthlyReturn.blnInformationCorrectColumn] = value; }
            }

            public bool blnInactivityIndicator {
                get {
                    try { return ((bool)(this[this.tabletblCISMonthlyReturn.blnInactivityIndicatorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnInactivityIndicator' in table 'tblCISMonthlyReturn' is DBNull.", e); }
                }
                set { this[this.tabletblCISMonthlyReturn.blnInactivityIndicatorColumn] = value; }
            }
        }
    }
}
