// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstP46ExPatDeclaration : global::System.Data.DataSet {
        private tblP46ExPatDeclarationDataTable tabletblP46ExPatDeclaration;

        public dstP46ExPatDeclaration() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblP46ExPatDeclarationDataTable tblP46ExPatDeclaration { get { return this.tabletblP46ExPatDeclaration; } }

        public override global::System.Data.DataSet Clone() {
            dstP46ExPatDeclaration cln = ((dstP46ExPatDeclaration)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblP46ExPatDeclaration = ((tblP46ExPatDeclarationDataTable)(base.Tables["tblP46ExPatDeclaration"]));
            if ((this.tabletblP46ExPatDeclaration != null)) {
                this.tabletblP46ExPatDeclaration.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstP46ExPatDeclaration";
            this.tabletblP46ExPatDeclaration = new tblP46ExPatDeclarationDataTable();
            base.Tables.Add(this.tabletblP46ExPatDeclaration);
        }

        public partial class tblP46ExPatDeclarationDataTable : global::System.Data.TypedTableBase<tblP46ExPatDeclarationRow> {
            private global::System.Data.DataColumn columnlngPKP46ExPatDeclaration;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnblnEUCommonWealthCitizen;
            private global::System.Data.DataColumn columnstrStatement;
            private global::System.Data.DataColumn columnblnSLoan;
            private global::System.Data.DataColumn columnblnEPM6Scheme;
            private global::System.Data.DataColumn columndtmStartDate;
            private global::System.Data.DataColumn columnstrP46ExPatStatus;
            private global::System.Data.DataColumn columnstrP46ExPatError;
            private global::System.Data.DataColumn columnstrP46ExPatCorrelationID;

            public tblP46ExPatDeclarationDataTable() {
                this.TableName = "tblP46ExPatDeclaration";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKP46ExPatDeclarationColumn { get { return this.columnlngPKP46ExPatDeclaration; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn blnEUCommonWealthCitizenColumn { get { return this.columnblnEUCommonWealthCitizen; } }
            public global::System.Data.DataColumn strStatementColumn { get { return this.columnstrStatement; } }
            public global::System.Data.DataColumn blnSLoanColumn { get { return this.columnblnSLoan; } }
            public global::System.Data.DataColumn blnEPM6SchemeColumn { get { return this.columnblnEPM6Scheme; } }
            public global::System.Data.DataColumn dtmStartDateColumn { get { return this.columndtmStartDate; } }
            public global::System.Data.DataColumn strP46ExPatStatusColumn { get { return this.columnstrP46ExPatStatus; } }
            public global::System.Data.DataColumn strP46ExPatErrorColumn { get { return this.columnstrP46ExPatError; } }
            public global::System.Data.DataColumn strP46ExPatCorrelationIDColumn { get { return this.columnstrP46ExPatCorrelationID; } }

            public int Count { get { return this.Rows.Count; } }

            public tblP46ExPatDeclarationRow this[int index] { get { return ((tblP46ExPatDeclarationRow)(this.Rows[index])); } }

            public void AddtblP46ExPatDeclarationRow(tblP46ExPatDeclarationRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblP46ExPatDeclarationDataTable cln = ((tblP46ExPatDeclarationDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblP46ExPatDeclarationDataTable(); }

            internal void InitVars() {
                this.columnlngPKP46ExPatDeclaration = base.Columns["lngPKP46ExPatDeclaration"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnblnEUCommonWealthCitizen = base.Columns["blnEUCommonWealthCitizen"];
                this.columnstrStatement = base.Columns["strStatement"];
                this.columnblnSLoan = base.Columns["blnSLoan"];
                this.columnblnEPM6Scheme = base.Columns["blnEPM6Scheme"];
                this.columndtmStartDate = base.Columns["dtmStartDate"];
                this.columnstrP46ExPatStatus = base.Columns["strP46ExPatStatus"];
                this.columnstrP46ExPatError = base.Columns["strP46ExPatError"];
                this.columnstrP46ExPatCorrelationID = base.Columns["strP46ExPatCorrelationID"];
            }

            private void InitClass() {
                this.columnlngPKP46ExPatDeclaration = new global::System.Data.DataColumn("lngPKP46ExPatDeclaration", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKP46ExPatDeclaration);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnblnEUCommonWealthCitizen = new global::System.Data.DataColumn("blnEUCommonWealthCitizen", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEUCommonWealthCitizen);
                this.columnstrStatement = new global::System.Data.DataColumn("strStatement", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStatement);
                this.columnblnSLoan = new global::System.Data.DataColumn("blnSLoan", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSLoan);
                this.columnblnEPM6Scheme = new global::System.Data.DataColumn("blnEPM6Scheme", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEPM6Scheme);
                this.columndtmStartDate = new global::System.Data.DataColumn("dtmStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStartDate);
                this.columnstrP46ExPatStatus = new global::System.Data.DataColumn("strP46ExPatStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP46ExPatStatus);
                this.columnstrP46ExPatError = new global::System.Data.DataColumn("strP46ExPatError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP46ExPatError);
                this.columnstrP46ExPatCorrelationID = new global::System.Data.DataColumn("strP46ExPatCorrelationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP46ExPatCorrelationID);
            }

            public tblP46ExPatDeclarationRow NewtblP46ExPatDeclarationRow() { return ((tblP46ExPatDeclarationRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblP46ExPatDeclarationRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblP46ExPatDeclarationRow); }
        }

        public partial class tblP46ExPatDeclarationRow : global::System.Data.DataRow {
            private tblP46ExPatDeclarationDataTable tabletblP46ExPatDeclaration;

            internal tblP46ExPatDeclarationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblP46ExPatDeclaration = ((tblP46ExPatDeclarationDataTable)(this.Table)); }

            public int lngPKP46ExPatDeclaration {
                get {
                    try { return ((int)(this[this.tabletblP46ExPatDeclaration.lngPKP46ExPatDeclarationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKP46ExPatDeclaration' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.lngPKP46ExPatDeclarationColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblP46ExPatDeclaration.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.lngFKEmployeeColumn] = value; }
            }

            public bool blnEUCommonWealthCitizen {
                get {
                    try { return ((bool)(this[this.tabletblP46ExPatDeclaration.blnEUCommonWealthCitizenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEUCommonWealthCitizen' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.blnEUCommonWealthCitizenColumn] = value; }
            }

            public string strStatement {
                get {
                    try { return ((string)(this[this.tabletblP46ExPatDeclaration.strStatementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStatement' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.strStatementColumn] = value; }
            }

            public bool blnSLoan {
                get {
                    try { return ((bool)(this[this.tabletblP46ExPatDeclaration.blnSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSLoan' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.blnSLoanColumn] = value; }
            }

            public bool blnEPM6Scheme {
                get {
                    try { return ((bool)(this[this.tabletblP46ExPatDeclaration.blnEPM6SchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEPM6Scheme' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.blnEPM6SchemeColumn] = value; }
            }

            public global::System.DateTime dtmStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblP46ExPatDeclaration.dtmStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStartDate' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.dtmStartDateColumn] = value; }
            }

            public string strP46ExPatStatus {
                get {
                    try { return ((string)(this[this.tabletblP46ExPatDeclaration.strP46ExPatStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46ExPatStatus' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.strP46ExPatStatusColumn] = value; }
            }

            public string strP46ExPatError {
                get {
                    try { return ((string)(this[this.tabletblP46ExPatDeclaration.strP46ExPatErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46ExPatError' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.strP46ExPatErrorColumn] = value; }
            }

            public string strP46ExPatCorrelationID {
                get {
                    try { return ((string)(this[this.tabletblP46ExPatDeclaration.strP46ExPatCorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46ExPatCorrelationID' in table 'tblP46ExPatDeclaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46ExPatDeclaration.strP46ExPatCorrelationIDColumn] = value; }
            }
        }
    }
}
