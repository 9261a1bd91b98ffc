// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyAELetters : global::System.Data.DataSet {
        private tblCompanyAELettersDataTable tabletblCompanyAELetters;

        public dstCompanyAELetters() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyAELettersDataTable tblCompanyAELetters { get { return this.tabletblCompanyAELetters; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyAELetters cln = ((dstCompanyAELetters)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyAELetters = ((tblCompanyAELettersDataTable)(base.Tables["tblCompanyAELetters"]));
            if ((this.tabletblCompanyAELetters != null)) {
                this.tabletblCompanyAELetters.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyAELetters";
            this.tabletblCompanyAELetters = new tblCompanyAELettersDataTable();
            base.Tables.Add(this.tabletblCompanyAELetters);
        }

        public partial class tblCompanyAELettersDataTable : global::System.Data.TypedTableBase<tblCompanyAELettersRow> {
            private global::System.Data.DataColumn columnlngPKCompanyAELetters;
            private global::System.Data.DataColumn columnlngFKPensionFund;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKGeneralAEQueries;
            private global::System.Data.DataColumn columnlngFKSignatoryAELetters;
            private global::System.Data.DataColumn columnlngFKEmpOptOut;
            private global::System.Data.DataColumn columnlngFKEmpOptIn;
            private global::System.Data.DataColumn columnblnApplyDCPhasing;
            private global::System.Data.DataColumn columnstrHowToOptOut;
            private global::System.Data.DataColumn columnstrHowToOptInNewEmp;
            private global::System.Data.DataColumn columnblnEmpRejoinOnceIn12months;
            private global::System.Data.DataColumn columnblnEmailLettersToEmployees;

            public tblCompanyAELettersDataTable() {
                this.TableName = "tblCompanyAELetters";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyAELettersColumn { get { return this.columnlngPKCompanyAELetters; } }
            public global::System.Data.DataColumn lngFKPensionFundColumn { get { return this.columnlngFKPensionFund; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKGeneralAEQueriesColumn { get { return this.columnlngFKGeneralAEQueries; } }
            public global::System.Data.DataColumn lngFKSignatoryAELettersColumn { get { return this.columnlngFKSignatoryAELetters; } }
            public global::System.Data.DataColumn lngFKEmpOptOutColumn { get { return this.columnlngFKEmpOptOut; } }
            public global::System.Data.DataColumn lngFKEmpOptInColumn { get { return this.columnlngFKEmpOptIn; } }
            public global::System.Data.DataColumn blnApplyDCPhasingColumn { get { return this.columnblnApplyDCPhasing; } }
            public global::System.Data.DataColumn strHowToOptOutColumn { get { return this.columnstrHowToOptOut; } }
            public global::System.Data.DataColumn strHowToOptInNewEmpColumn { get { return this.columnstrHowToOptInNewEmp; } }
            public global::System.Data.DataColumn blnEmpRejoinOnceIn12monthsColumn { get { return this.columnblnEmpRejoinOnceIn12months; } }
            public global::System.Data.DataColumn blnEmailLettersToEmployeesColumn { get { return this.columnblnEmailLettersToEmployees; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyAELettersRow this[int index] { get { return ((tblCompanyAELettersRow)(this.Rows[index])); } }

            public void AddtblCompanyAELettersRow(tblCompanyAELettersRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyAELettersDataTable cln = ((tblCompanyAELettersDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyAELettersDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyAELetters = base.Columns["lngPKCompanyAELetters"];
                this.columnlngFKPensionFund = base.Columns["lngFKPensionFund"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKGeneralAEQueries = base.Columns["lngFKGeneralAEQueries"];
                this.columnlngFKSignatoryAELetters = base.Columns["lngFKSignatoryAELetters"];
                this.columnlngFKEmpOptOut = base.Columns["lngFKEmpOptOut"];
                this.columnlngFKEmpOptIn = base.Columns["lngFKEmpOptIn"];
                this.columnblnApplyDCPhasing = base.Columns["blnApplyDCPhasing"];
                this.columnstrHowToOptOut = base.Columns["strHowToOptOut"];
                this.columnstrHowToOptInNewEmp = base.Columns["strHowToOptInNewEmp"];
                this.columnblnEmpRejoinOnceIn12months = base.Columns["blnEmpRejoinOnceIn12months"];
                this.columnblnEmailLettersToEmployees = base.Columns["blnEmailLettersToEmployees"];
            }

            private void InitClass() {
                this.columnlngPKCompanyAELetters = new global::System.Data.DataColumn("lngPKCompanyAELetters", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyAELetters);
                this.columnlngFKPensionFund = new global::System.Data.DataColumn("lngFKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionFund);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKGeneralAEQueries = new global::System.Data.DataColumn("lngFKGeneralAEQueries", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKGeneralAEQueries);
                this.columnlngFKSignatoryAELetters = new global::System.Data.DataColumn("lngFKSignatoryAELetters", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSignatoryAELetters);
                this.columnlngFKEmpOptOut = new global::System.Data.DataColumn("lngFKEmpOptOut", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmpOptOut);
                this.columnlngFKEmpOptIn = new global::System.Data.DataColumn("lngFKEmpOptIn", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmpOptIn);
                this.columnblnApplyDCPhasing = new global::System.Data.DataColumn("blnApplyDCPhasing", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnApplyDCPhasing);
                this.columnstrHowToOptOut = new global::System.Data.DataColumn("strHowToOptOut", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrHowToOptOut);
                this.columnstrHowToOptInNewEmp = new global::System.Data.DataColumn("strHowToOptInNewEmp", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrHowToOptInNewEmp);
                this.columnblnEmpRejoinOnceIn12months = new global::System.Data.DataColumn("blnEmpRejoinOnceIn12months", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpRejoinOnceIn12months);
                this.columnblnEmailLettersToEmployees = new global::System.Data.DataColumn("blnEmailLettersToEmployees", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmailLettersToEmployees);
            }

            public tblCompanyAELettersRow NewtblCompanyAELettersRow() { return ((tblCompanyAELettersRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyAELettersRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyAELettersRow); }
        }

        public partial class tblCompanyAELettersRow : global::System.Data.DataRow {
            private tblCompanyAELettersDataTable tabletblCompanyAELetters;

            internal tblCompanyAELettersRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyAELetters = ((tblCompanyAELettersDataTable)(this.Table)); }

            public int lngPKCompanyAELetters {
                get {
                    try { return ((int)(this[this.tabletblCompanyAELetters.lngPKCompanyAELettersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyAELetters' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.lngPKCompanyAELettersColumn] = value; }
            }

            public int lngFKPensionFund {
                get {
                    try { return ((int)(this[this.tabletblCompanyAELetters.lngFKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionFund' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.lngFKPensionFundColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyAELetters.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.lngFKCompanyColumn] = value; }
            }

            public int lngFKGeneralAEQueries {
                get {
                    try { return ((int)(this[this.tabletblCompanyAELetters.lngFKGeneralAEQueriesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKGeneralAEQueries' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.lngFKGeneralAEQueriesColumn] = value; }
            }

            public int lngFKSignatoryAELetters {
                get {
                    try { return ((int)(this[this.tabletblCompanyAELetters.lngFKSignatoryAELettersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSignatoryAELetters' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.lngFKSignatoryAELettersColumn] = value; }
            }

            public int lngFKEmpOptOut {
                get {
                    try { return ((int)(this[this.tabletblCompanyAELetters.lngFKEmpOptOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmpOptOut' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.lngFKEmpOptOutColumn] = value; }
            }

            public int lngFKEmpOptIn {
                get {
                    try { return ((int)(this[this.tabletblCompanyAELetters.lngFKEmpOptInColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmpOptIn' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.lngFKEmpOptInColumn] = value; }
            }

            public bool blnApplyDCPhasing {
                get {
                    try { return ((bool)(this[this.tabletblCompanyAELetters.blnApplyDCPhasingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnApplyDCPhasing' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.blnApplyDCPhasingColumn] = value; }
            }

            public string strHowToOptOut {
                get {
                    try { return ((string)(this[this.tabletblCompanyAELetters.strHowToOptOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strHowToOptOut' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.strHowToOptOutColumn] = value; }
            }

            public string strHowToOptInNewEmp {
                get {
                    try { return ((string)(this[this.tabletblCompanyAELetters.strHowToOptInNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strHowToOptInNewEmp' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.strHowToOptInNewEmpColumn] = value; }
            }

            public bool blnEmpRejoinOnceIn12months {
                get {
                    try { return ((bool)(this[this.tabletblCompanyAELetters.blnEmpRejoinOnceIn12monthsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmpRejoinOnceIn12months' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.blnEmpRejoinOnceIn12monthsColumn] = value; }
            }

            public bool blnEmailLettersToEmployees {
                get {
                    try { return ((bool)(this[this.tabletblCompanyAELetters.blnEmailLettersToEmployeesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmailLettersToEmployees' in table 'tblCompanyAELetters' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyAELetters.blnEmailLettersToEmployeesColumn] = value; }
            }
        }
    }
}
